' Output items that a polling thread asks on each pass whether to write, then tells to write. The
' abstract base gates UpdateValue on the Use flag and a minimum number of seconds since the last
' Output, and Output records that time, so subclasses must call both base members. The text-file
' item adds its own checks for a changed value, a failed write or a missing target file, and
' writes its last computed text to the path resolved from the selector table.
Option Strict On

Imports System.IO


Public MustInherit Class COutputItem

#Region "シリアライズ"
    Public Enum EOutputItemType
        TextFile = 1
    End Enum

    Public MustOverride ReadOnly Property ItemType() As EOutputItemType
    Public MustOverride Function Clone() As COutputItem


    ''' <summary>
    ''' Matches typeText against enum member names only, case-sensitively; a numeric string such as
    ''' "1", an unknown name or Nothing (its exception is swallowed) all yield defaultType.
    ''' </summary>
    Public Shared Function GetItemType( _
        ByVal typeText As String, _
        ByVal defaultType As EOutputItemType) _
    As EOutputItemType

        Try
            If [Enum].IsDefined(GetType(EOutputItemType), typeText) = True Then
                Return CType([Enum].Parse(GetType(EOutputItemType), typeText), _
                    EOutputItemType)
            End If
        Catch ex As Exception
        End Try
        Return defaultType
    End Function

#End Region


#Region "プロパティ"
    Private mUse As Boolean = True
    Public Property Use() As Boolean
        Get
            Return mUse
        End Get
        Set(ByVal value As Boolean)
            mUse = value
        End Set
    End Property

    Private mName As String = ""
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Private mIntervalSec As Integer = 2
    Public Property IntervalSec() As Integer
        Get
            Return mIntervalSec
        End Get
        Set(ByVal value As Integer)
            mIntervalSec = value
        End Set
    End Property

    ''' <summary>
    ''' Time of the last Output; it starts at construction, so a new item waits one full interval
    ''' before its first output.
    ''' </summary>
    Private mPrevDateTime As Date = Date.Now
#End Region


    Public Sub New()
    End Sub

    Public Sub New( _
        ByVal name As String _
    )
        mName = name
    End Sub


    Public Overridable Function UpdateValue(ByVal selectorTable As SelectorTable) As Boolean
        If mUse = False Then
            Return False
        End If
        If Me.CheckInterval(mPrevDateTime, mIntervalSec) = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns False only while now lies in [prev, prev + interval): with interval 2 and prev
    ''' 10:00:00, 10:00:01 gives False and 10:00:02 gives True. A clock set back before prev also
    ''' gives True, and an interval of zero or less never waits.
    ''' </summary>
    Private Function CheckInterval( _
        ByVal prevDateTime As Date, _
        ByVal intervalSec As Integer) As Boolean

        If intervalSec <= 0 Then
            Return True
        End If

        Dim nowDateTime As Date = Date.Now
        Dim nextDateTime As Date = prevDateTime.AddSeconds(intervalSec)

        Return Not (prevDateTime <= nowDateTime AndAlso nowDateTime < nextDateTime)
    End Function


    ''' <summary>
    ''' Restarts the interval; overrides must call this or the timing in UpdateValue never advances.
    ''' </summary>
    Public Overridable Sub Output(ByVal selectorTable As SelectorTable)
        mPrevDateTime = Date.Now
    End Sub
End Class


Public Class COutputTextFileItem
    Inherits COutputItem
    Implements IVidFilePathSet

#Region "プロパティ"
    Public Overrides ReadOnly Property ItemType() As COutputItem.EOutputItemType
        Get
            Return COutputItem.EOutputItemType.TextFile
        End Get
    End Property

    Private mVidFilePathSet As New CVidFilePathSet(My.Application.Info.DirectoryPath)
    Public ReadOnly Property VidFilePathSet() As CVidFilePathSet Implements IVidFilePathSet.VidFilePathSet
        Get
            Return mVidFilePathSet
        End Get
    End Property


    Private mText As String = ""
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
        End Set
    End Property


    ''' <summary>
    ''' Value computed by UpdateValue; Output writes this, not Text, so UpdateValue must run first.
    ''' </summary>
    Private mTextValue As String = ""

    ''' <summary>
    ''' Set when the last write threw, so the next UpdateValue retries even if the value is
    ''' unchanged.
    ''' </summary>
    Private mOutputFailed As Boolean = False
#End Region

    ' デフォルトコンストラクタ.
    Public Sub New()
    End Sub

    Public Sub New( _
        ByVal name As String, _
        ByVal text As String)

        MyBase.New(name)
        mText = text
    End Sub


    ''' <summary>
    ''' True when the computed value differs from the stored one or the last write failed, storing
    ''' the new value; otherwise True only if the resolved path is non-empty and no file exists
    ''' there, so a deleted file is rewritten. An exception while resolving counts as no change.
    ''' </summary>
    Public Overrides Function UpdateValue(ByVal selectorTable As SelectorTable) As Boolean
        If MyBase.UpdateValue(selectorTable) = False Then
            Return False
        End If

        Dim textValue As String = GetValue(selectorTable, mText)
        If mTextValue <> textValue OrElse mOutputFailed Then
            mTextValue = textValue
            Return True
        End If

        ' 書き込み先ファイルが存在しない場合.
        Try
            Dim filePath As String = mVidFilePathSet.GetFilePath(selectorTable)
            If filePath.Length > 0 Then
                If My.Computer.FileSystem.FileExists(filePath) = False Then
                    Return True
                End If
            End If
        Catch ex As Exception
        End Try

        Return False
    End Function

    Public Overrides Sub Output(ByVal selectorTable As SelectorTable)
        MyBase.Output(selectorTable)

        Dim filePath As String = mVidFilePathSet.GetFilePath(selectorTable)
        Try
            mOutputFailed = False
            If filePath.Length > 0 Then
                ' Only .txt paths (compared in lower case) are written unless the config allows
                ' any extension; a refused path is skipped without setting the failure flag. The
                ' file is overwritten, not appended.
                If App.Config.Safety.OutputAnyExtension = True OrElse _
                    Path.GetExtension(filePath).ToLower() = ".txt" Then

                    Using sw As New StreamWriter(filePath, False, App.Config.File.GetTextListFileEncoding())
                        sw.Write(mTextValue)
                    End Using
                End If
            End If
        Catch ex As Exception
            mOutputFailed = True
        End Try
    End Sub


#Region "プロパティのコピー"
    ''' <summary>
    ''' Copies settings only; the new item starts with no stored value, no failure and a fresh
    ''' interval.
    ''' </summary>
    Public Overrides Function Clone() As COutputItem
        Dim item As New COutputTextFileItem()
        With item
            .Use = Me.Use
            .Name = Me.Name
            .IntervalSec = Me.IntervalSec

            .VidFilePathSet.FolderPath = mVidFilePathSet.FolderPath
            .VidFilePathSet.VidFileName = mVidFilePathSet.VidFileName
            .Text = Me.Text
        End With
        Return item
    End Function
#End Region

End Class
