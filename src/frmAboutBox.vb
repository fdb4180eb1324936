''' <summary>
''' バージョン情報
''' </summary>
Public Class frmAboutBox
    Inherits System.Windows.Forms.Form

    Private btnClose As New System.Windows.Forms.Button
    Private lblInfo As New System.Windows.Forms.Label

    Public Sub New()
        With My.Application.Info
            Me.Text = String.Format("{0} のバージョン情報", .ProductName)
            Me.lblInfo.Text = String.Format("{0}{3}バージョン {1}{3}{2}", .ProductName, .Version, .Copyright, vbCrLf)
        End With
        Me.lblInfo.Location = New System.Drawing.Point(12, 12)
        Me.lblInfo.Size = New System.Drawing.Size(296, 80)

        Me.btnClose.Text = "閉じる"
        ' The Cancel result closes the dialog without a Click handler.
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(233, 98)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)

        Me.ClientSize = New System.Drawing.Size(320, 133)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnClose)
        ' One button is both the accept and the cancel button, so Enter and Esc both close the
        ' box.
        Me.AcceptButton = Me.btnClose
        Me.CancelButton = Me.btnClose
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        ' Centers on the owner passed to ShowDialog.
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

End Class
