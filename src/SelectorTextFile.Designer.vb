<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectorTextFile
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.pnlText = New System.Windows.Forms.Panel()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.btn = New ButtonEx()
        Me.timChecker = New System.Windows.Forms.Timer(Me.components)
        Me.pnlText.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt
        '
        Me.txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt.Location = New System.Drawing.Point(0, 2)
        Me.txt.Name = "txt"
        Me.txt.ReadOnly = True
        Me.txt.Size = New System.Drawing.Size(178, 28)
        Me.txt.TabIndex = 0
        '
        'pnlText
        '
        Me.pnlText.Controls.Add(Me.txt)
        Me.pnlText.Controls.Add(Me.pnlButton)
        Me.pnlText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlText.Location = New System.Drawing.Point(0, 0)
        Me.pnlText.Name = "pnlText"
        Me.pnlText.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.pnlText.Size = New System.Drawing.Size(256, 32)
        Me.pnlText.TabIndex = 4
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.lblWidth)
        Me.pnlButton.Controls.Add(Me.btn)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButton.Location = New System.Drawing.Point(178, 2)
        Me.pnlButton.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Padding = New System.Windows.Forms.Padding(2, 1, 0, 1)
        Me.pnlButton.Size = New System.Drawing.Size(78, 28)
        Me.pnlButton.TabIndex = 2
        '
        'lblWidth
        '
        Me.lblWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(23, 3)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(42, 21)
        Me.lblWidth.TabIndex = 1
        Me.lblWidth.Text = "開く"
        Me.lblWidth.Visible = False
        '
        'btn
        '
        Me.btn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn.Location = New System.Drawing.Point(2, 1)
        Me.btn.Name = "btn"
        Me.btn.Size = New System.Drawing.Size(76, 26)
        Me.btn.TabIndex = 0
        Me.btn.Text = "開く"
        Me.btn.UseVisualStyleBackColor = True
        '
        'SelectorTextFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.pnlText)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 15.75!)
        Me.Name = "SelectorTextFile"
        Me.Size = New System.Drawing.Size(256, 32)
        Me.pnlText.ResumeLayout(False)
        Me.pnlText.PerformLayout()
        Me.pnlButton.ResumeLayout(False)
        Me.pnlButton.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents pnlText As System.Windows.Forms.Panel
    Friend WithEvents timChecker As System.Windows.Forms.Timer
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents btn As ButtonEx

End Class
