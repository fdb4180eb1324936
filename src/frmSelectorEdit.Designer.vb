<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectorEdit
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectorEdit))
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.pnlBasic = New System.Windows.Forms.Panel
        Me.grpBasic = New System.Windows.Forms.GroupBox
        Me.lblUse = New System.Windows.Forms.Label
        Me.chkUse = New System.Windows.Forms.CheckBox
        Me.cboWidthType = New System.Windows.Forms.ComboBox
        Me.lblWidth = New System.Windows.Forms.Label
        Me.numWidth = New System.Windows.Forms.NumericUpDown
        Me.pnlColor = New System.Windows.Forms.Panel
        Me.grpColor = New System.Windows.Forms.GroupBox
        Me.lstSelectorItem = New ucSelectorItemList
        Me.pnlBasic.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlColor.SuspendLayout()
        Me.grpColor.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(377, 406)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(299, 406)
        '
        'txtID
        '
        Me.txtID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtID.Location = New System.Drawing.Point(87, 40)
        Me.txtID.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(350, 19)
        Me.txtID.TabIndex = 1
        '
        'lblID
        '
        Me.lblID.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblID.Location = New System.Drawing.Point(9, 40)
        Me.lblID.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(75, 19)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "SelectorID"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtName.Location = New System.Drawing.Point(87, 62)
        Me.txtName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(350, 19)
        Me.txtName.TabIndex = 2
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(9, 62)
        Me.lblName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(75, 19)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "セレクター名"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBasic
        '
        Me.pnlBasic.Controls.Add(Me.grpBasic)
        Me.pnlBasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBasic.Location = New System.Drawing.Point(0, 0)
        Me.pnlBasic.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.pnlBasic.Name = "pnlBasic"
        Me.pnlBasic.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlBasic.Size = New System.Drawing.Size(464, 125)
        Me.pnlBasic.TabIndex = 0
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.lblUse)
        Me.grpBasic.Controls.Add(Me.chkUse)
        Me.grpBasic.Controls.Add(Me.cboWidthType)
        Me.grpBasic.Controls.Add(Me.lblWidth)
        Me.grpBasic.Controls.Add(Me.numWidth)
        Me.grpBasic.Controls.Add(Me.lblID)
        Me.grpBasic.Controls.Add(Me.txtName)
        Me.grpBasic.Controls.Add(Me.txtID)
        Me.grpBasic.Controls.Add(Me.lblName)
        Me.grpBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpBasic.Location = New System.Drawing.Point(9, 6)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpBasic.Size = New System.Drawing.Size(446, 116)
        Me.grpBasic.TabIndex = 0
        Me.grpBasic.TabStop = False
        Me.grpBasic.Text = "基本情報"
        '
        'lblUse
        '
        Me.lblUse.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUse.Location = New System.Drawing.Point(9, 18)
        Me.lblUse.Margin = New System.Windows.Forms.Padding(3)
        Me.lblUse.Name = "lblUse"
        Me.lblUse.Size = New System.Drawing.Size(75, 19)
        Me.lblUse.TabIndex = 61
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
        Me.chkUse.Size = New System.Drawing.Size(139, 16)
        Me.chkUse.TabIndex = 0
        Me.chkUse.Text = "このセレクターを使用する"
        Me.chkUse.UseVisualStyleBackColor = True
        '
        'cboWidthType
        '
        Me.cboWidthType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWidthType.FormattingEnabled = True
        Me.cboWidthType.Items.AddRange(New Object() {"絶対サイズ", "相対サイズ"})
        Me.cboWidthType.Location = New System.Drawing.Point(170, 86)
        Me.cboWidthType.Margin = New System.Windows.Forms.Padding(0, 2, 3, 3)
        Me.cboWidthType.Name = "cboWidthType"
        Me.cboWidthType.Size = New System.Drawing.Size(121, 20)
        Me.cboWidthType.TabIndex = 4
        '
        'lblWidth
        '
        Me.lblWidth.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWidth.Location = New System.Drawing.Point(9, 87)
        Me.lblWidth.Margin = New System.Windows.Forms.Padding(3)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(75, 19)
        Me.lblWidth.TabIndex = 56
        Me.lblWidth.Text = "横サイズ"
        Me.lblWidth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numWidth
        '
        Me.numWidth.Location = New System.Drawing.Point(87, 87)
        Me.numWidth.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWidth.Name = "numWidth"
        Me.numWidth.Size = New System.Drawing.Size(80, 19)
        Me.numWidth.TabIndex = 3
        Me.numWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numWidth.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'pnlColor
        '
        Me.pnlColor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlColor.Controls.Add(Me.grpColor)
        Me.pnlColor.Location = New System.Drawing.Point(0, 125)
        Me.pnlColor.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.pnlColor.Name = "pnlColor"
        Me.pnlColor.Padding = New System.Windows.Forms.Padding(9, 3, 9, 3)
        Me.pnlColor.Size = New System.Drawing.Size(464, 275)
        Me.pnlColor.TabIndex = 1
        '
        'grpColor
        '
        Me.grpColor.Controls.Add(Me.lstSelectorItem)
        Me.grpColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpColor.Location = New System.Drawing.Point(9, 3)
        Me.grpColor.Name = "grpColor"
        Me.grpColor.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.grpColor.Size = New System.Drawing.Size(446, 269)
        Me.grpColor.TabIndex = 1
        Me.grpColor.TabStop = False
        Me.grpColor.Text = "セレクター項目"
        '
        'lstSelectorItem
        '
        Me.lstSelectorItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSelectorItem.Location = New System.Drawing.Point(9, 18)
        Me.lstSelectorItem.Name = "lstSelectorItem"
        Me.lstSelectorItem.SelectorItemCaption = ""
        Me.lstSelectorItem.Size = New System.Drawing.Size(428, 242)
        Me.lstSelectorItem.TabIndex = 0
        '
        'frmSelectorEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 441)
        Me.Controls.Add(Me.pnlColor)
        Me.Controls.Add(Me.pnlBasic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(334, 334)
        Me.Name = "frmSelectorEdit"
        Me.ShowInTaskbar = False
        Me.Text = "セレクター設定"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlBasic, 0)
        Me.Controls.SetChildIndex(Me.pnlColor, 0)
        Me.pnlBasic.ResumeLayout(False)
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlColor.ResumeLayout(False)
        Me.grpColor.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents pnlBasic As System.Windows.Forms.Panel
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents pnlColor As System.Windows.Forms.Panel
    Friend WithEvents grpColor As System.Windows.Forms.GroupBox
    Friend WithEvents lstSelectorItem As ucSelectorItemList
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents numWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboWidthType As System.Windows.Forms.ComboBox
    Friend WithEvents lblUse As System.Windows.Forms.Label
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
End Class
