<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectorText
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.pnlText = New System.Windows.Forms.Panel()
        Me.btn = New ButtonEx()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.pnlButton.SuspendLayout()
        Me.pnlText.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt
        '
        Me.txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt.Location = New System.Drawing.Point(0, 2)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(178, 28)
        Me.txt.TabIndex = 0
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.lblWidth)
        Me.pnlButton.Controls.Add(Me.btn)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButton.Location = New System.Drawing.Point(178, 0)
        Me.pnlButton.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Padding = New System.Windows.Forms.Padding(2, 1, 0, 1)
        Me.pnlButton.Size = New System.Drawing.Size(78, 32)
        Me.pnlButton.TabIndex = 1
        '
        'pnlText
        '
        Me.pnlText.Controls.Add(Me.txt)
        Me.pnlText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlText.Location = New System.Drawing.Point(0, 0)
        Me.pnlText.Name = "pnlText"
        Me.pnlText.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.pnlText.Size = New System.Drawing.Size(178, 32)
        Me.pnlText.TabIndex = 2
        '
        'btn
        '
        Me.btn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn.Location = New System.Drawing.Point(2, 1)
        Me.btn.Name = "btn"
        Me.btn.Size = New System.Drawing.Size(76, 30)
        Me.btn.TabIndex = 0
        Me.btn.Text = "変更"
        Me.btn.UseVisualStyleBackColor = True
        '
        'lblWidth
        '
        Me.lblWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(23, 5)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(52, 21)
        Me.lblWidth.TabIndex = 1
        Me.lblWidth.Text = "変更"
        Me.lblWidth.Visible = False
        '
        'SelectorText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.pnlText)
        Me.Controls.Add(Me.pnlButton)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "SelectorText"
        Me.Size = New System.Drawing.Size(256, 32)
        Me.pnlButton.ResumeLayout(False)
        Me.pnlButton.PerformLayout()
        Me.pnlText.ResumeLayout(False)
        Me.pnlText.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents btn As ButtonEx
    Friend WithEvents pnlText As System.Windows.Forms.Panel
    Friend WithEvents lblWidth As System.Windows.Forms.Label

End Class
