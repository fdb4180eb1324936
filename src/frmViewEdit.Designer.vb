<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewEdit
    Inherits frmBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewEdit))
        Me.lstViewItem = New ucViewItemList
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.numSizeH = New System.Windows.Forms.NumericUpDown
        Me.numSizeW = New System.Windows.Forms.NumericUpDown
        Me.lblSizeSep = New System.Windows.Forms.Label
        Me.lblSize = New System.Windows.Forms.Label
        Me.pnlBasic = New System.Windows.Forms.Panel
        Me.grpBasic = New System.Windows.Forms.GroupBox
        Me.btnTransColorClear = New System.Windows.Forms.Button
        Me.lblItemType = New System.Windows.Forms.Label
        Me.cbTransColor = New ColorBoxControl
        Me.lblTransColor = New System.Windows.Forms.Label
        Me.cboViewType = New System.Windows.Forms.ComboBox
        Me.lblUse = New System.Windows.Forms.Label
        Me.chkUse = New System.Windows.Forms.CheckBox
        Me.pnlViewItem = New System.Windows.Forms.Panel
        Me.grpViewItem = New System.Windows.Forms.GroupBox
        Me.pnlHtml = New System.Windows.Forms.Panel
        Me.grpHtml = New System.Windows.Forms.GroupBox
        Me.btnHtmlFilePath = New ButtonEx
        Me.lblHtmlFilePath = New System.Windows.Forms.Label
        Me.txtHtmlFilePath = New System.Windows.Forms.TextBox
        Me.cbBackColor = New ColorBoxControl
        Me.lblBackColor = New System.Windows.Forms.Label
        CType(Me.numSizeH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSizeW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBasic.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.pnlViewItem.SuspendLayout()
        Me.grpViewItem.SuspendLayout()
        Me.pnlHtml.SuspendLayout()
        Me.grpHtml.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(358, 306)
        Me.btnCancel.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(280, 306)
        Me.btnOK.TabIndex = 3
        '
        'lstViewItem
        '
        Me.lstViewItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstViewItem.DefaultFolderPath = ""
        Me.lstViewItem.DefaultItemSize = New System.Drawing.Size(240, 160)
        Me.lstViewItem.Location = New System.Drawing.Point(9, 47)
        Me.lstViewItem.Name = "lstViewItem"
        Me.lstViewItem.Size = New System.Drawing.Size(409, 86)
        Me.lstViewItem.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtName.Location = New System.Drawing.Point(87, 40)
        Me.txtName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(331, 19)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(9, 40)
        Me.lblName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(75, 19)
        Me.lblName.TabIndex = 6
        Me.lblName.Text = "View名"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numSizeH
        '
        Me.numSizeH.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numSizeH.Location = New System.Drawing.Point(196, 62)
        Me.numSizeH.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.numSizeH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numSizeH.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numSizeH.Name = "numSizeH"
        Me.numSizeH.Size = New System.Drawing.Size(80, 19)
        Me.numSizeH.TabIndex = 3
        Me.numSizeH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSizeH.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'numSizeW
        '
        Me.numSizeW.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numSizeW.Location = New System.Drawing.Point(87, 62)
        Me.numSizeW.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numSizeW.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numSizeW.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numSizeW.Name = "numSizeW"
        Me.numSizeW.Size = New System.Drawing.Size(80, 19)
        Me.numSizeW.TabIndex = 2
        Me.numSizeW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSizeW.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'lblSizeSep
        '
        Me.lblSizeSep.Location = New System.Drawing.Point(173, 62)
        Me.lblSizeSep.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblSizeSep.Name = "lblSizeSep"
        Me.lblSizeSep.Size = New System.Drawing.Size(17, 19)
        Me.lblSizeSep.TabIndex = 57
        Me.lblSizeSep.Text = "x"
        Me.lblSizeSep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSize
        '
        Me.lblSize.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSize.Location = New System.Drawing.Point(9, 62)
        Me.lblSize.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(75, 19)
        Me.lblSize.TabIndex = 56
        Me.lblSize.Text = "サイズ"
        Me.lblSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBasic
        '
        Me.pnlBasic.Controls.Add(Me.grpBasic)
        Me.pnlBasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBasic.Location = New System.Drawing.Point(0, 0)
        Me.pnlBasic.Name = "pnlBasic"
        Me.pnlBasic.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlBasic.Size = New System.Drawing.Size(445, 152)
        Me.pnlBasic.TabIndex = 0
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.btnTransColorClear)
        Me.grpBasic.Controls.Add(Me.lblItemType)
        Me.grpBasic.Controls.Add(Me.cbTransColor)
        Me.grpBasic.Controls.Add(Me.cboViewType)
        Me.grpBasic.Controls.Add(Me.lblTransColor)
        Me.grpBasic.Controls.Add(Me.lblUse)
        Me.grpBasic.Controls.Add(Me.chkUse)
        Me.grpBasic.Controls.Add(Me.lblName)
        Me.grpBasic.Controls.Add(Me.txtName)
        Me.grpBasic.Controls.Add(Me.lblSize)
        Me.grpBasic.Controls.Add(Me.lblSizeSep)
        Me.grpBasic.Controls.Add(Me.numSizeH)
        Me.grpBasic.Controls.Add(Me.numSizeW)
        Me.grpBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpBasic.Location = New System.Drawing.Point(9, 6)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpBasic.Size = New System.Drawing.Size(427, 143)
        Me.grpBasic.TabIndex = 0
        Me.grpBasic.TabStop = False
        Me.grpBasic.Text = "基本情報"
        '
        'btnTransColorClear
        '
        Me.btnTransColorClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTransColorClear.Location = New System.Drawing.Point(358, 84)
        Me.btnTransColorClear.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.btnTransColorClear.Name = "btnTransColorClear"
        Me.btnTransColorClear.Size = New System.Drawing.Size(60, 23)
        Me.btnTransColorClear.TabIndex = 2
        Me.btnTransColorClear.Text = "未使用"
        Me.btnTransColorClear.UseVisualStyleBackColor = True
        '
        'lblItemType
        '
        Me.lblItemType.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblItemType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemType.Location = New System.Drawing.Point(9, 113)
        Me.lblItemType.Margin = New System.Windows.Forms.Padding(3)
        Me.lblItemType.Name = "lblItemType"
        Me.lblItemType.Size = New System.Drawing.Size(75, 20)
        Me.lblItemType.TabIndex = 62
        Me.lblItemType.Text = "種類"
        Me.lblItemType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbTransColor
        '
        Me.cbTransColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbTransColor.Color = System.Drawing.Color.Transparent
        Me.cbTransColor.Label = Me.lblTransColor
        Me.cbTransColor.Location = New System.Drawing.Point(87, 84)
        Me.cbTransColor.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cbTransColor.Name = "cbTransColor"
        Me.cbTransColor.Size = New System.Drawing.Size(268, 23)
        Me.cbTransColor.TabIndex = 1
        '
        'lblTransColor
        '
        Me.lblTransColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTransColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTransColor.Location = New System.Drawing.Point(9, 84)
        Me.lblTransColor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblTransColor.Name = "lblTransColor"
        Me.lblTransColor.Size = New System.Drawing.Size(75, 23)
        Me.lblTransColor.TabIndex = 6
        Me.lblTransColor.Text = "透過色"
        Me.lblTransColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboViewType
        '
        Me.cboViewType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboViewType.FormattingEnabled = True
        Me.cboViewType.Location = New System.Drawing.Point(87, 113)
        Me.cboViewType.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboViewType.Name = "cboViewType"
        Me.cboViewType.Size = New System.Drawing.Size(121, 20)
        Me.cboViewType.TabIndex = 61
        '
        'lblUse
        '
        Me.lblUse.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUse.Location = New System.Drawing.Point(9, 18)
        Me.lblUse.Margin = New System.Windows.Forms.Padding(3)
        Me.lblUse.Name = "lblUse"
        Me.lblUse.Size = New System.Drawing.Size(75, 19)
        Me.lblUse.TabIndex = 60
        Me.lblUse.Text = "使用"
        Me.lblUse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUse
        '
        Me.chkUse.AutoSize = True
        Me.chkUse.Checked = True
        Me.chkUse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse.Location = New System.Drawing.Point(90, 20)
        Me.chkUse.Margin = New System.Windows.Forms.Padding(3, 5, 3, 2)
        Me.chkUse.Name = "chkUse"
        Me.chkUse.Size = New System.Drawing.Size(120, 16)
        Me.chkUse.TabIndex = 0
        Me.chkUse.Text = "このビューを使用する"
        Me.chkUse.UseVisualStyleBackColor = True
        '
        'pnlViewItem
        '
        Me.pnlViewItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlViewItem.Controls.Add(Me.grpViewItem)
        Me.pnlViewItem.Location = New System.Drawing.Point(0, 152)
        Me.pnlViewItem.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlViewItem.Name = "pnlViewItem"
        Me.pnlViewItem.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlViewItem.Size = New System.Drawing.Size(445, 151)
        Me.pnlViewItem.TabIndex = 2
        '
        'grpViewItem
        '
        Me.grpViewItem.Controls.Add(Me.cbBackColor)
        Me.grpViewItem.Controls.Add(Me.lblBackColor)
        Me.grpViewItem.Controls.Add(Me.lstViewItem)
        Me.grpViewItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpViewItem.Location = New System.Drawing.Point(9, 6)
        Me.grpViewItem.Name = "grpViewItem"
        Me.grpViewItem.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpViewItem.Size = New System.Drawing.Size(427, 142)
        Me.grpViewItem.TabIndex = 2
        Me.grpViewItem.TabStop = False
        Me.grpViewItem.Text = "ビュー項目"
        '
        'pnlHtml
        '
        Me.pnlHtml.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlHtml.Controls.Add(Me.grpHtml)
        Me.pnlHtml.Location = New System.Drawing.Point(0, 152)
        Me.pnlHtml.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlHtml.Name = "pnlHtml"
        Me.pnlHtml.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlHtml.Size = New System.Drawing.Size(445, 151)
        Me.pnlHtml.TabIndex = 5
        '
        'grpHtml
        '
        Me.grpHtml.Controls.Add(Me.btnHtmlFilePath)
        Me.grpHtml.Controls.Add(Me.lblHtmlFilePath)
        Me.grpHtml.Controls.Add(Me.txtHtmlFilePath)
        Me.grpHtml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpHtml.Location = New System.Drawing.Point(9, 6)
        Me.grpHtml.Name = "grpHtml"
        Me.grpHtml.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpHtml.Size = New System.Drawing.Size(427, 142)
        Me.grpHtml.TabIndex = 2
        Me.grpHtml.TabStop = False
        Me.grpHtml.Text = "HTML"
        '
        'btnHtmlFilePath
        '
        Me.btnHtmlFilePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHtmlFilePath.Location = New System.Drawing.Point(358, 16)
        Me.btnHtmlFilePath.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnHtmlFilePath.Name = "btnHtmlFilePath"
        Me.btnHtmlFilePath.Size = New System.Drawing.Size(60, 23)
        Me.btnHtmlFilePath.TabIndex = 5
        Me.btnHtmlFilePath.TabStop = False
        Me.btnHtmlFilePath.Text = "参照..."
        Me.btnHtmlFilePath.UseVisualStyleBackColor = True
        '
        'lblHtmlFilePath
        '
        Me.lblHtmlFilePath.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblHtmlFilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHtmlFilePath.Location = New System.Drawing.Point(9, 18)
        Me.lblHtmlFilePath.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblHtmlFilePath.Name = "lblHtmlFilePath"
        Me.lblHtmlFilePath.Size = New System.Drawing.Size(75, 19)
        Me.lblHtmlFilePath.TabIndex = 3
        Me.lblHtmlFilePath.Text = "htmlファイル"
        Me.lblHtmlFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHtmlFilePath
        '
        Me.txtHtmlFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHtmlFilePath.Location = New System.Drawing.Point(87, 18)
        Me.txtHtmlFilePath.Name = "txtHtmlFilePath"
        Me.txtHtmlFilePath.ReadOnly = True
        Me.txtHtmlFilePath.Size = New System.Drawing.Size(268, 19)
        Me.txtHtmlFilePath.TabIndex = 6
        '
        'cbBackColor
        '
        Me.cbBackColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbBackColor.Color = System.Drawing.Color.Transparent
        Me.cbBackColor.Label = Me.lblBackColor
        Me.cbBackColor.Location = New System.Drawing.Point(87, 18)
        Me.cbBackColor.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbBackColor.Name = "cbBackColor"
        Me.cbBackColor.Size = New System.Drawing.Size(331, 23)
        Me.cbBackColor.TabIndex = 0
        '
        'lblBackColor
        '
        Me.lblBackColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackColor.Location = New System.Drawing.Point(9, 18)
        Me.lblBackColor.Margin = New System.Windows.Forms.Padding(3)
        Me.lblBackColor.Name = "lblBackColor"
        Me.lblBackColor.Size = New System.Drawing.Size(75, 23)
        Me.lblBackColor.TabIndex = 8
        Me.lblBackColor.Text = "背景色"
        Me.lblBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmViewEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(445, 341)
        Me.Controls.Add(Me.pnlBasic)
        Me.Controls.Add(Me.pnlViewItem)
        Me.Controls.Add(Me.pnlHtml)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 380)
        Me.Name = "frmViewEdit"
        Me.ShowInTaskbar = False
        Me.Text = "ビュー設定"
        Me.Controls.SetChildIndex(Me.pnlHtml, 0)
        Me.Controls.SetChildIndex(Me.pnlViewItem, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlBasic, 0)
        CType(Me.numSizeH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSizeW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBasic.ResumeLayout(False)
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.pnlViewItem.ResumeLayout(False)
        Me.grpViewItem.ResumeLayout(False)
        Me.pnlHtml.ResumeLayout(False)
        Me.grpHtml.ResumeLayout(False)
        Me.grpHtml.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstViewItem As ucViewItemList
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents numSizeH As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSizeW As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSizeSep As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents pnlBasic As System.Windows.Forms.Panel
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents cbTransColor As ColorBoxControl
    Friend WithEvents lblTransColor As System.Windows.Forms.Label
    Friend WithEvents pnlViewItem As System.Windows.Forms.Panel
    Friend WithEvents grpViewItem As System.Windows.Forms.GroupBox
    Friend WithEvents btnTransColorClear As System.Windows.Forms.Button
    Friend WithEvents lblUse As System.Windows.Forms.Label
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
    Friend WithEvents lblItemType As System.Windows.Forms.Label
    Friend WithEvents cboViewType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlHtml As System.Windows.Forms.Panel
    Friend WithEvents grpHtml As System.Windows.Forms.GroupBox
    Friend WithEvents btnHtmlFilePath As ButtonEx
    Friend WithEvents lblHtmlFilePath As System.Windows.Forms.Label
    Friend WithEvents txtHtmlFilePath As System.Windows.Forms.TextBox
    Friend WithEvents cbBackColor As ColorBoxControl
    Friend WithEvents lblBackColor As System.Windows.Forms.Label
End Class
