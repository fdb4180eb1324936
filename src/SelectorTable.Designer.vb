<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectorTable
    Inherits System.Windows.Forms.UserControl

    'UserControl は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlCommon = New System.Windows.Forms.Panel
        Me.pnlPlayer = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'pnlCommon
        '
        Me.pnlCommon.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCommon.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCommon.Location = New System.Drawing.Point(0, 0)
        Me.pnlCommon.Name = "pnlCommon"
        Me.pnlCommon.Size = New System.Drawing.Size(300, 100)
        Me.pnlCommon.TabIndex = 0
        '
        'pnlPlayer
        '
        Me.pnlPlayer.BackColor = System.Drawing.SystemColors.Control
        Me.pnlPlayer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPlayer.Location = New System.Drawing.Point(0, 100)
        Me.pnlPlayer.Name = "pnlPlayer"
        Me.pnlPlayer.Size = New System.Drawing.Size(300, 200)
        Me.pnlPlayer.TabIndex = 1
        '
        'SelectorTable
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.pnlPlayer)
        Me.Controls.Add(Me.pnlCommon)
        Me.Name = "SelectorTable"
        Me.Size = New System.Drawing.Size(300, 300)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCommon As System.Windows.Forms.Panel
    Friend WithEvents pnlPlayer As System.Windows.Forms.Panel

End Class
