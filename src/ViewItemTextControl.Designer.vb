<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewItemTextControl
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
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkWordBreak = New System.Windows.Forms.CheckBox()
        Me.cbForeColor = New ColorBoxControl()
        Me.lblForeColor = New System.Windows.Forms.Label()
        Me.numFontSizeMin = New System.Windows.Forms.NumericUpDown()
        Me.numFontSizeMax = New System.Windows.Forms.NumericUpDown()
        Me.cboFontName = New System.Windows.Forms.ComboBox()
        Me.cboAlignment = New System.Windows.Forms.ComboBox()
        Me.lblFontSizeSep = New System.Windows.Forms.Label()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.lblAlignment = New System.Windows.Forms.Label()
        CType(Me.numFontSizeMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFontSizeMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkWordBreak
        '
        Me.chkWordBreak.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkWordBreak.AutoSize = True
        Me.chkWordBreak.Checked = True
        Me.chkWordBreak.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWordBreak.Location = New System.Drawing.Point(196, 3)
        Me.chkWordBreak.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkWordBreak.Name = "chkWordBreak"
        Me.chkWordBreak.Size = New System.Drawing.Size(91, 16)
        Me.chkWordBreak.TabIndex = 1
        Me.chkWordBreak.Text = "自動改行する"
        Me.chkWordBreak.UseVisualStyleBackColor = True
        '
        'cbForeColor
        '
        Me.cbForeColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbForeColor.Color = System.Drawing.Color.White
        Me.cbForeColor.Label = Me.lblForeColor
        Me.cbForeColor.Location = New System.Drawing.Point(78, 68)
        Me.cbForeColor.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cbForeColor.Name = "cbForeColor"
        Me.cbForeColor.Size = New System.Drawing.Size(212, 23)
        Me.cbForeColor.TabIndex = 5
        '
        'lblForeColor
        '
        Me.lblForeColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblForeColor.Location = New System.Drawing.Point(0, 68)
        Me.lblForeColor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblForeColor.Name = "lblForeColor"
        Me.lblForeColor.Size = New System.Drawing.Size(75, 23)
        Me.lblForeColor.TabIndex = 5
        Me.lblForeColor.Text = "文字色"
        Me.lblForeColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numFontSizeMin
        '
        Me.numFontSizeMin.Location = New System.Drawing.Point(78, 46)
        Me.numFontSizeMin.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numFontSizeMin.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numFontSizeMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numFontSizeMin.Name = "numFontSizeMin"
        Me.numFontSizeMin.Size = New System.Drawing.Size(60, 19)
        Me.numFontSizeMin.TabIndex = 3
        Me.numFontSizeMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numFontSizeMin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numFontSizeMax
        '
        Me.numFontSizeMax.Location = New System.Drawing.Point(167, 46)
        Me.numFontSizeMax.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.numFontSizeMax.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numFontSizeMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numFontSizeMax.Name = "numFontSizeMax"
        Me.numFontSizeMax.Size = New System.Drawing.Size(60, 19)
        Me.numFontSizeMax.TabIndex = 4
        Me.numFontSizeMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numFontSizeMax.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'cboFontName
        '
        Me.cboFontName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontName.FormattingEnabled = True
        Me.cboFontName.Location = New System.Drawing.Point(78, 23)
        Me.cboFontName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboFontName.Name = "cboFontName"
        Me.cboFontName.Size = New System.Drawing.Size(212, 20)
        Me.cboFontName.TabIndex = 2
        '
        'cboAlignment
        '
        Me.cboAlignment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignment.FormattingEnabled = True
        Me.cboAlignment.Location = New System.Drawing.Point(78, 0)
        Me.cboAlignment.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboAlignment.Name = "cboAlignment"
        Me.cboAlignment.Size = New System.Drawing.Size(112, 20)
        Me.cboAlignment.TabIndex = 0
        '
        'lblFontSizeSep
        '
        Me.lblFontSizeSep.Location = New System.Drawing.Point(144, 46)
        Me.lblFontSizeSep.Name = "lblFontSizeSep"
        Me.lblFontSizeSep.Size = New System.Drawing.Size(17, 19)
        Me.lblFontSizeSep.TabIndex = 4
        Me.lblFontSizeSep.Text = "～"
        Me.lblFontSizeSep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFontSize
        '
        Me.lblFontSize.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFontSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFontSize.Location = New System.Drawing.Point(0, 46)
        Me.lblFontSize.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(75, 19)
        Me.lblFontSize.TabIndex = 3
        Me.lblFontSize.Text = "フォントサイズ"
        Me.lblFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFontName
        '
        Me.lblFontName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFontName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFontName.Location = New System.Drawing.Point(0, 23)
        Me.lblFontName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(75, 20)
        Me.lblFontName.TabIndex = 2
        Me.lblFontName.Text = "フォント名"
        Me.lblFontName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAlignment
        '
        Me.lblAlignment.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblAlignment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlignment.Location = New System.Drawing.Point(0, 0)
        Me.lblAlignment.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.Size = New System.Drawing.Size(75, 20)
        Me.lblAlignment.TabIndex = 0
        Me.lblAlignment.Text = "配置"
        Me.lblAlignment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ViewItemTextControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.chkWordBreak)
        Me.Controls.Add(Me.cbForeColor)
        Me.Controls.Add(Me.numFontSizeMin)
        Me.Controls.Add(Me.numFontSizeMax)
        Me.Controls.Add(Me.cboFontName)
        Me.Controls.Add(Me.cboAlignment)
        Me.Controls.Add(Me.lblFontSizeSep)
        Me.Controls.Add(Me.lblFontSize)
        Me.Controls.Add(Me.lblFontName)
        Me.Controls.Add(Me.lblAlignment)
        Me.Controls.Add(Me.lblForeColor)
        Me.MaximumSize = New System.Drawing.Size(10000, 91)
        Me.MinimumSize = New System.Drawing.Size(0, 91)
        Me.Name = "ViewItemTextControl"
        Me.Size = New System.Drawing.Size(290, 91)
        CType(Me.numFontSizeMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFontSizeMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkWordBreak As System.Windows.Forms.CheckBox
    Friend WithEvents cbForeColor As ColorBoxControl
    Friend WithEvents lblForeColor As System.Windows.Forms.Label
    Friend WithEvents numFontSizeMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numFontSizeMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboFontName As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlignment As System.Windows.Forms.ComboBox
    Friend WithEvents lblFontSizeSep As System.Windows.Forms.Label
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents lblFontName As System.Windows.Forms.Label
    Friend WithEvents lblAlignment As System.Windows.Forms.Label

End Class
