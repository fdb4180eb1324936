''' <summary>
''' Edits one string in a text box, storing line breaks in Value as the two characters backslash and
''' n.
''' </summary>
Public Class frmTextEdit
    Inherits frmBase

    Private mValue As String
    Public Property Value() As String
        Get
            Return mValue
        End Get
        Set(ByVal value As String)
            Me.mValue = value
        End Set
    End Property

    Public Sub New(ByVal value As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() の呼び出しの後で初期化を追加します。
        Me.mValue = value
    End Sub

    Protected Overrides Sub DataView()
        MyBase.DataView()

        ' VB gives "\n" no escape meaning, so literal backslash-n pairs become CRLF for display;
        ' DataSave reverses this.
        txt.Text = Me.mValue.Replace("\n", vbCrLf)
    End Sub

    Protected Overrides Function DataCheck() As String
        Return MyBase.DataCheck()
    End Function

    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        Me.mValue = txt.Text.Replace(vbCrLf, "\n")
    End Sub

End Class
