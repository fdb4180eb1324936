' Describes a selector item that refers to a text file and can offer an Open button. The file
' location lives in a CVidFilePathSet object owned by the item and exposed through the
' IVidFilePathSet interface, so code using that interface reads and sets FolderPath and
' VidFileName on this same object. Clone and ToString handle the base settings first, then the
' path set and the button flag.
Imports System.Text

''' <summary>
''' テキストファイル設定項目
''' </summary>
''' <remarks></remarks>
Public Class CSelectorTextFileItem
    Inherits CSelectorItem
    Implements IVidFilePathSet

    ''' <summary>
    ''' Created with the item and not reassigned; the read-only property returns this instance, so
    ''' callers change the location by setting its properties.
    ''' </summary>
    Private mVidFilePathSet As New CVidFilePathSet("")
    Private mUseOpenButton As Boolean = False

    ''' <summary>
    ''' 項目の種類を返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns>項目の種類</returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ItemType() As CSelectorItem.ESelectorItemType
        Get
            Return CSelectorItem.ESelectorItemType.TextFile
        End Get
    End Property

    ''' <summary>
    ''' ファイルパスセット
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property VidFilePathSet() As CVidFilePathSet Implements IVidFilePathSet.VidFilePathSet
        Get
            ' Returns the live object, not a copy.
            Return mVidFilePathSet
        End Get
    End Property

    ''' <summary>
    ''' Openボタンを使用するかどうかを取得または設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseOpenButton() As Boolean
        Get
            Return mUseOpenButton
        End Get
        Set(value As Boolean)
            mUseOpenButton = value
        End Set
    End Property

    ''' <summary>
    ''' クローンを作成します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As CSelectorItem
        Dim newItem As New CSelectorTextFileItem
        With newItem
            .Use = Use
            .ID = ID
            .Name = Name
            .AutoHeight = AutoHeight
            .Height = Height
            ' The new item already has its own path set from its field initializer, so only the
            ' two path values are copied across, and the two items keep separate sets.
            .VidFilePathSet.FolderPath = VidFilePathSet.FolderPath
            .VidFilePathSet.VidFileName = VidFilePathSet.VidFileName
            .UseOpenButton = UseOpenButton
        End With
        Return newItem
    End Function


    ''' <summary>
    ''' 文字列を返す。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Dim s As New StringBuilder
        s.AppendLine(String.Format("Use={0}", Use))
        s.AppendLine(String.Format("ID={0}", ID))
        s.AppendLine(String.Format("Name={0}", Name))
        s.AppendLine(String.Format("AutoHeight={0}", AutoHeight))
        s.AppendLine(String.Format("Height={0}", Height))
        s.AppendLine(String.Format("Type={0}", ItemType.ToString))
        ' Folder and file name are written on separate lines, not joined into one path.
        s.AppendLine(String.Format("FolderPath={0}", VidFilePathSet.FolderPath))
        s.AppendLine(String.Format("VidFileName={0}", VidFilePathSet.VidFileName))
        s.AppendLine(String.Format("UseOpenButton={0}", UseOpenButton))

        Return s.ToString
    End Function

End Class
