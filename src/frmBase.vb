''' <summary>
''' 編集ダイアログの基底フォーム (OK / キャンセル)
''' </summary>
Public Class frmBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that btnOK_Click can handle it. No Location is set here. The Anchor
    ''' keeps each button at the bottom right wherever it is placed.
    ''' </summary>
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Public Sub New()
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()

        With Me.btnOK
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            .Name = "btnOK"
            .Size = New System.Drawing.Size(75, 23)
            .Text = "OK"
            .UseVisualStyleBackColor = True
        End With

        With Me.btnCancel
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            ' Only Cancel gets a DialogResult. OK must go through btnOK_Click so that DataCheck
            ' can stop the close.
            .DialogResult = System.Windows.Forms.DialogResult.Cancel
            .Name = "btnCancel"
            .Size = New System.Drawing.Size(75, 23)
            .Text = "キャンセル"
            .UseVisualStyleBackColor = True
        End With

        Me.CancelButton = Me.btnCancel
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>コントロール初期化</summary>
    Protected Overridable Sub InitControls()
    End Sub

    ''' <summary>コントロールにデータ設定</summary>
    Protected Overridable Sub DataView()
    End Sub

    ''' <summary>データのチェック (空文字なら正常)</summary>
    Protected Overridable Function DataCheck() As String
        ' An empty string means valid. A derived form returns a message to block saving.
        Return ""
    End Function

    ''' <summary>データの保存</summary>
    Protected Overridable Sub DataSave()
    End Sub

    Private Sub frmBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Saved settings are applied first. Then InitControls fills the controls, and DataView
        ' after it writes data into the filled lists.
        App.FormSettings.SetFormSettings(Me)
        Common.BringUpDownTextToFront(Me)
        Me.InitControls()
        Me.DataView()
    End Sub

    Private Sub frmBase_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Settings are saved on every close, whether OK or Cancel.
        App.FormSettings.GetFormSettings(Me)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim message As String = Me.DataCheck()
        ' On a message, a warning is shown and the dialog stays open with nothing saved.
        If message.Length > 0 Then
            MessageBox.Show(Me, message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Me.DataSave()
        ' Set only after DataSave returns. If DataSave throws, the dialog stays open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
