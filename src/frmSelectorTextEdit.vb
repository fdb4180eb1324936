''' <summary>
''' A window for editing a SelectorText's value as multi-line text, where each stored "\n" sequence
''' is shown as a line break. Edits in the text box are written straight back to the SelectorText.
''' Its ValueChanged updates the box unless the change came from the box itself. A user close only
''' hides the window so it can be shown again; CloseForm really closes it.
''' </summary>
Public Class frmSelectorTextEdit

  Private WithEvents mSelectorText As SelectorText
  Public Sub New(ByVal selectorText As SelectorText)
    MyBase.New()
    ' この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()
    ' InitializeComponent() 呼び出しの後で初期化を追加します。
    mSelectorText = selectorText

  End Sub

  Private mLock As Boolean = False
  Private mCloseFlag As Boolean = False
  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Me.Text = mSelectorText.Text
    mLock = True
    SetText(mSelectorText.Value)
    mLock = False
  End Sub

  Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Select Case e.CloseReason
      Case System.Windows.Forms.CloseReason.UserClosing
        If mCloseFlag = True Then
          Return
        End If
        Me.Hide()
        e.Cancel = True

    End Select
  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Hide()
  End Sub
  Public Sub CloseForm()
    mCloseFlag = True
    Close()
  End Sub
  Private Function GetText() As String
    Return txt.Text.Replace(vbCrLf, "\n")
  End Function
  Private Sub SetText(ByVal newText As String)
    txt.Text = newText.Replace("\n", vbCrLf)
  End Sub
  Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt.TextChanged
    ' mLock marks the SelectorText change as coming from this box, so the ValueChanged echo does
    ' not rewrite the box while the user types.
    mLock = True
    mSelectorText.ChangeValue(GetText)
    mLock = False
  End Sub

  Private Sub mSelectorText_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mSelectorText.ValueChanged
    If mLock = True Then
      Return
    End If
    SetText(mSelectorText.Value)
  End Sub
End Class
