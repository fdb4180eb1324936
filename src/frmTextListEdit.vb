''' <summary>
''' Edits a list of strings through lstText: DataView passes the list and the configured text-list
''' file encoding to the control, and DataSave replaces mTextList with the control's list, which
''' TextList returns.
''' </summary>
Public Class frmTextListEdit
    Inherits frmBase

    Private mName As String = ""
    Private mTextList As List(Of String)
    Public ReadOnly Property TextList() As List(Of String)
        Get
            Return mTextList
        End Get
    End Property

    Public Sub New(ByVal name As String, ByVal textList As List(Of String))

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() の呼び出しの後で初期化を追加します。
        mName = name
        mTextList = textList
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' An empty name keeps the designer's title.
        If mName.Length > 0 Then
            Me.Text = String.Format("{0}の編集", Me.mName)
        End If
    End Sub

    Protected Overrides Sub DataView()
        MyBase.DataView()

        Me.lstText.SetTextList(Me.mTextList, App.Config.File.GetTextListFileEncoding())
    End Sub

    Protected Overrides Function DataCheck() As String
        Return MyBase.DataCheck()
    End Function

    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        Me.mTextList = Me.lstText.GetTextList()
    End Sub

End Class
