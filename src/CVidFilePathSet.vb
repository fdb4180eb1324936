''' <summary>
''' vidファイルのパスセット.
''' </summary>
Public Class CVidFilePathSet

#Region "Field"
    ''' <summary>
    ''' Folder that GetFilePath combines with the vid file name. The constructor sets it, and
    ''' FolderPath can change it.
    ''' </summary>
    Private mFolderPath As String
    ''' <summary>
    ''' Vidファイル名.
    ''' </summary>
    Private mVidFileName As String = ""
#End Region

#Region "Property"
    ''' <summary>
    ''' フォルダパス.
    ''' </summary>
    Public Property FolderPath() As String
        Get
            Return mFolderPath
        End Get
        Set(ByVal Value As String)
            mFolderPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Vidファイル名.
    ''' </summary>
    Public Property VidFileName() As String
        Get
            Return mVidFileName
        End Get
        Set(ByVal Value As String)
            mVidFileName = Value
        End Set
    End Property

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Only the folder is set here. The file name stays "" until VidFileName is assigned.
    ''' </summary>
    Public Sub New(ByVal folderPath As String)
        Me.mFolderPath = folderPath
    End Sub
#End Region

#Region "Method"
    ''' <summary>
    ''' Passes the selector table, folder and file name to Common.GetFilePath and returns its result
    ''' unchanged.
    ''' </summary>
    Public Function GetFilePath(ByVal selectorTable As SelectorTable) As String
        Return Common.GetFilePath(selectorTable, mFolderPath, mVidFileName)
    End Function
#End Region
End Class
