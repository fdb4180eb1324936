<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSelectorItemEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectorItemEdit))
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.cboItemType = New ComboBoxEx()
        Me.grpLabel = New System.Windows.Forms.GroupBox()
        Me.cboLabelHeightType = New ComboBoxEx()
        Me.lblLabelHeightType = New System.Windows.Forms.Label()
        Me.lblLabelForeColor = New System.Windows.Forms.Label()
        Me.lblLabelBackColor = New System.Windows.Forms.Label()
        Me.cbLabelForeColor = New ColorBoxControl()
        Me.cbLabelBackColor = New ColorBoxControl()
        Me.txtLabelText = New System.Windows.Forms.TextBox()
        Me.lblLabelText = New System.Windows.Forms.Label()
        Me.grpSwitch = New System.Windows.Forms.GroupBox()
        Me.lblSwitchOffForeColor = New System.Windows.Forms.Label()
        Me.lblSwitchOffBackColor = New System.Windows.Forms.Label()
        Me.cbSwitchOffForeColor = New ColorBoxControl()
        Me.cbSwitchOffBackColor = New ColorBoxControl()
        Me.cbSwitchOnForeColor = New ColorBoxControl()
        Me.lblSwitchOnForeColor = New System.Windows.Forms.Label()
        Me.cbSwitchOnBackColor = New ColorBoxControl()
        Me.lblSwitchOnBackColor = New System.Windows.Forms.Label()
        Me.lblSwitchOffColor = New System.Windows.Forms.Label()
        Me.lblSwitchOnColor = New System.Windows.Forms.Label()
        Me.btnSwitchSaveFile = New ButtonEx()
        Me.btnSwitchLoadFile = New ButtonEx()
        Me.ucSwitchTextList = New ucTextList()
        Me.grpList = New System.Windows.Forms.GroupBox()
        Me.btnListSaveFile = New ButtonEx()
        Me.btnListLoadFile = New ButtonEx()
        Me.ucListTextList = New ucTextList()
        Me.lblListSettings = New System.Windows.Forms.Label()
        Me.chkListGroupFilter = New CheckBoxEx()
        Me.chkListSelectOnly = New CheckBoxEx()
        Me.grpNumber = New System.Windows.Forms.GroupBox()
        Me.cboNumberFormat = New System.Windows.Forms.ComboBox()
        Me.lblNumberFormat = New System.Windows.Forms.Label()
        Me.numNumberInitialValue = New System.Windows.Forms.NumericUpDown()
        Me.lblNumberInitialValue = New System.Windows.Forms.Label()
        Me.lblNumberSep = New System.Windows.Forms.Label()
        Me.numNumberMax = New System.Windows.Forms.NumericUpDown()
        Me.numNumberMin = New System.Windows.Forms.NumericUpDown()
        Me.lblNumberMinMax = New System.Windows.Forms.Label()
        Me.grpText = New System.Windows.Forms.GroupBox()
        Me.chkTextUseEditButton = New CheckBoxEx()
        Me.lblTextSettings = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.pnlBasic = New System.Windows.Forms.Panel()
        Me.grpBasic = New System.Windows.Forms.GroupBox()
        Me.lblUse = New System.Windows.Forms.Label()
        Me.chkUse = New System.Windows.Forms.CheckBox()
        Me.pnlOther = New System.Windows.Forms.Panel()
        Me.grpTextFile = New System.Windows.Forms.GroupBox()
        Me.btnTextFileFileName = New ButtonEx()
        Me.lblTextFileFolderPath = New System.Windows.Forms.Label()
        Me.cboTextFileFileName = New System.Windows.Forms.ComboBox()
        Me.lblTextFileFileName = New System.Windows.Forms.Label()
        Me.ucTextFileFolderPath = New FolderPathControl()
        Me.chkTextFileUseOpenButton = New CheckBoxEx()
        Me.lblTextFileUseOpenButton = New System.Windows.Forms.Label()
        Me.grpLabel.SuspendLayout()
        Me.grpSwitch.SuspendLayout()
        Me.grpList.SuspendLayout()
        Me.grpNumber.SuspendLayout()
        CType(Me.numNumberInitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNumberMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNumberMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpText.SuspendLayout()
        Me.pnlBasic.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.pnlOther.SuspendLayout()
        Me.grpTextFile.SuspendLayout()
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
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCaption.Location = New System.Drawing.Point(9, 87)
        Me.lblCaption.Margin = New System.Windows.Forms.Padding(3)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(75, 19)
        Me.lblCaption.TabIndex = 7
        Me.lblCaption.Text = "種類"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.lblID.TabIndex = 5
        Me.lblID.Text = "ItemID"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboItemType
        '
        Me.cboItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemType.FormattingEnabled = True
        Me.cboItemType.Location = New System.Drawing.Point(87, 87)
        Me.cboItemType.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboItemType.Name = "cboItemType"
        Me.cboItemType.Size = New System.Drawing.Size(121, 20)
        Me.cboItemType.TabIndex = 3
        '
        'grpLabel
        '
        Me.grpLabel.Controls.Add(Me.cboLabelHeightType)
        Me.grpLabel.Controls.Add(Me.lblLabelHeightType)
        Me.grpLabel.Controls.Add(Me.lblLabelForeColor)
        Me.grpLabel.Controls.Add(Me.lblLabelBackColor)
        Me.grpLabel.Controls.Add(Me.cbLabelForeColor)
        Me.grpLabel.Controls.Add(Me.cbLabelBackColor)
        Me.grpLabel.Controls.Add(Me.txtLabelText)
        Me.grpLabel.Controls.Add(Me.lblLabelText)
        Me.grpLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpLabel.Location = New System.Drawing.Point(9, 3)
        Me.grpLabel.Name = "grpLabel"
        Me.grpLabel.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpLabel.Size = New System.Drawing.Size(446, 271)
        Me.grpLabel.TabIndex = 0
        Me.grpLabel.TabStop = False
        Me.grpLabel.Text = "Label"
        '
        'cboLabelHeightType
        '
        Me.cboLabelHeightType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabelHeightType.FormattingEnabled = True
        Me.cboLabelHeightType.Location = New System.Drawing.Point(87, 98)
        Me.cboLabelHeightType.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboLabelHeightType.Name = "cboLabelHeightType"
        Me.cboLabelHeightType.Size = New System.Drawing.Size(121, 20)
        Me.cboLabelHeightType.TabIndex = 3
        '
        'lblLabelHeightType
        '
        Me.lblLabelHeightType.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLabelHeightType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLabelHeightType.Location = New System.Drawing.Point(9, 98)
        Me.lblLabelHeightType.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLabelHeightType.Name = "lblLabelHeightType"
        Me.lblLabelHeightType.Size = New System.Drawing.Size(75, 19)
        Me.lblLabelHeightType.TabIndex = 20
        Me.lblLabelHeightType.Text = "高さ基準"
        Me.lblLabelHeightType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLabelForeColor
        '
        Me.lblLabelForeColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLabelForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLabelForeColor.Location = New System.Drawing.Point(9, 69)
        Me.lblLabelForeColor.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLabelForeColor.Name = "lblLabelForeColor"
        Me.lblLabelForeColor.Size = New System.Drawing.Size(75, 23)
        Me.lblLabelForeColor.TabIndex = 18
        Me.lblLabelForeColor.Text = "文字色"
        Me.lblLabelForeColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLabelBackColor
        '
        Me.lblLabelBackColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLabelBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLabelBackColor.Location = New System.Drawing.Point(9, 43)
        Me.lblLabelBackColor.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLabelBackColor.Name = "lblLabelBackColor"
        Me.lblLabelBackColor.Size = New System.Drawing.Size(75, 23)
        Me.lblLabelBackColor.TabIndex = 17
        Me.lblLabelBackColor.Text = "背景色"
        Me.lblLabelBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbLabelForeColor
        '
        Me.cbLabelForeColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLabelForeColor.Color = System.Drawing.Color.White
        Me.cbLabelForeColor.Label = Me.lblLabelForeColor
        Me.cbLabelForeColor.Location = New System.Drawing.Point(87, 69)
        Me.cbLabelForeColor.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cbLabelForeColor.Name = "cbLabelForeColor"
        Me.cbLabelForeColor.Size = New System.Drawing.Size(350, 23)
        Me.cbLabelForeColor.TabIndex = 2
        '
        'cbLabelBackColor
        '
        Me.cbLabelBackColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLabelBackColor.Color = System.Drawing.Color.Gray
        Me.cbLabelBackColor.Label = Me.lblLabelBackColor
        Me.cbLabelBackColor.Location = New System.Drawing.Point(87, 43)
        Me.cbLabelBackColor.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cbLabelBackColor.Name = "cbLabelBackColor"
        Me.cbLabelBackColor.Size = New System.Drawing.Size(350, 23)
        Me.cbLabelBackColor.TabIndex = 3
        '
        'txtLabelText
        '
        Me.txtLabelText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabelText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtLabelText.Location = New System.Drawing.Point(87, 18)
        Me.txtLabelText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtLabelText.Name = "txtLabelText"
        Me.txtLabelText.Size = New System.Drawing.Size(350, 19)
        Me.txtLabelText.TabIndex = 0
        Me.txtLabelText.Text = "テキスト"
        '
        'lblLabelText
        '
        Me.lblLabelText.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLabelText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLabelText.Location = New System.Drawing.Point(9, 18)
        Me.lblLabelText.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLabelText.Name = "lblLabelText"
        Me.lblLabelText.Size = New System.Drawing.Size(75, 19)
        Me.lblLabelText.TabIndex = 6
        Me.lblLabelText.Text = "テキスト"
        Me.lblLabelText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpSwitch
        '
        Me.grpSwitch.Controls.Add(Me.lblSwitchOffForeColor)
        Me.grpSwitch.Controls.Add(Me.lblSwitchOffBackColor)
        Me.grpSwitch.Controls.Add(Me.cbSwitchOffForeColor)
        Me.grpSwitch.Controls.Add(Me.cbSwitchOffBackColor)
        Me.grpSwitch.Controls.Add(Me.cbSwitchOnForeColor)
        Me.grpSwitch.Controls.Add(Me.cbSwitchOnBackColor)
        Me.grpSwitch.Controls.Add(Me.lblSwitchOnForeColor)
        Me.grpSwitch.Controls.Add(Me.lblSwitchOnBackColor)
        Me.grpSwitch.Controls.Add(Me.lblSwitchOffColor)
        Me.grpSwitch.Controls.Add(Me.lblSwitchOnColor)
        Me.grpSwitch.Controls.Add(Me.btnSwitchSaveFile)
        Me.grpSwitch.Controls.Add(Me.btnSwitchLoadFile)
        Me.grpSwitch.Controls.Add(Me.ucSwitchTextList)
        Me.grpSwitch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSwitch.Location = New System.Drawing.Point(9, 3)
        Me.grpSwitch.Name = "grpSwitch"
        Me.grpSwitch.Padding = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.grpSwitch.Size = New System.Drawing.Size(446, 271)
        Me.grpSwitch.TabIndex = 4
        Me.grpSwitch.TabStop = False
        Me.grpSwitch.Text = "Switch"
        '
        'lblSwitchOffForeColor
        '
        Me.lblSwitchOffForeColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSwitchOffForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSwitchOffForeColor.Location = New System.Drawing.Point(9, 99)
        Me.lblSwitchOffForeColor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblSwitchOffForeColor.Name = "lblSwitchOffForeColor"
        Me.lblSwitchOffForeColor.Size = New System.Drawing.Size(75, 23)
        Me.lblSwitchOffForeColor.TabIndex = 27
        Me.lblSwitchOffForeColor.Text = "OFF文字色"
        Me.lblSwitchOffForeColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSwitchOffForeColor.Visible = False
        '
        'lblSwitchOffBackColor
        '
        Me.lblSwitchOffBackColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSwitchOffBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSwitchOffBackColor.Location = New System.Drawing.Point(9, 73)
        Me.lblSwitchOffBackColor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblSwitchOffBackColor.Name = "lblSwitchOffBackColor"
        Me.lblSwitchOffBackColor.Size = New System.Drawing.Size(75, 23)
        Me.lblSwitchOffBackColor.TabIndex = 26
        Me.lblSwitchOffBackColor.Text = "OFF背景色"
        Me.lblSwitchOffBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSwitchOffBackColor.Visible = False
        '
        'cbSwitchOffForeColor
        '
        Me.cbSwitchOffForeColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSwitchOffForeColor.Color = System.Drawing.Color.White
        Me.cbSwitchOffForeColor.Label = Me.lblSwitchOffForeColor
        Me.cbSwitchOffForeColor.Location = New System.Drawing.Point(87, 99)
        Me.cbSwitchOffForeColor.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cbSwitchOffForeColor.Name = "cbSwitchOffForeColor"
        Me.cbSwitchOffForeColor.Size = New System.Drawing.Size(350, 23)
        Me.cbSwitchOffForeColor.TabIndex = 3
        '
        'cbSwitchOffBackColor
        '
        Me.cbSwitchOffBackColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSwitchOffBackColor.Color = System.Drawing.Color.Gray
        Me.cbSwitchOffBackColor.Label = Me.lblSwitchOffBackColor
        Me.cbSwitchOffBackColor.Location = New System.Drawing.Point(87, 73)
        Me.cbSwitchOffBackColor.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbSwitchOffBackColor.Name = "cbSwitchOffBackColor"
        Me.cbSwitchOffBackColor.Size = New System.Drawing.Size(350, 23)
        Me.cbSwitchOffBackColor.TabIndex = 2
        '
        'cbSwitchOnForeColor
        '
        Me.cbSwitchOnForeColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSwitchOnForeColor.Color = System.Drawing.Color.Black
        Me.cbSwitchOnForeColor.Label = Me.lblSwitchOnForeColor
        Me.cbSwitchOnForeColor.Location = New System.Drawing.Point(87, 44)
        Me.cbSwitchOnForeColor.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cbSwitchOnForeColor.Name = "cbSwitchOnForeColor"
        Me.cbSwitchOnForeColor.Size = New System.Drawing.Size(350, 23)
        Me.cbSwitchOnForeColor.TabIndex = 1
        '
        'lblSwitchOnForeColor
        '
        Me.lblSwitchOnForeColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSwitchOnForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSwitchOnForeColor.Location = New System.Drawing.Point(9, 44)
        Me.lblSwitchOnForeColor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblSwitchOnForeColor.Name = "lblSwitchOnForeColor"
        Me.lblSwitchOnForeColor.Size = New System.Drawing.Size(75, 23)
        Me.lblSwitchOnForeColor.TabIndex = 21
        Me.lblSwitchOnForeColor.Text = "ON文字色"
        Me.lblSwitchOnForeColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSwitchOnForeColor.Visible = False
        '
        'cbSwitchOnBackColor
        '
        Me.cbSwitchOnBackColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSwitchOnBackColor.Color = System.Drawing.Color.Yellow
        Me.cbSwitchOnBackColor.Label = Me.lblSwitchOnBackColor
        Me.cbSwitchOnBackColor.Location = New System.Drawing.Point(87, 18)
        Me.cbSwitchOnBackColor.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbSwitchOnBackColor.Name = "cbSwitchOnBackColor"
        Me.cbSwitchOnBackColor.Size = New System.Drawing.Size(350, 23)
        Me.cbSwitchOnBackColor.TabIndex = 0
        '
        'lblSwitchOnBackColor
        '
        Me.lblSwitchOnBackColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSwitchOnBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSwitchOnBackColor.Location = New System.Drawing.Point(9, 18)
        Me.lblSwitchOnBackColor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblSwitchOnBackColor.Name = "lblSwitchOnBackColor"
        Me.lblSwitchOnBackColor.Size = New System.Drawing.Size(75, 23)
        Me.lblSwitchOnBackColor.TabIndex = 20
        Me.lblSwitchOnBackColor.Text = "ON背景色"
        Me.lblSwitchOnBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSwitchOnBackColor.Visible = False
        '
        'lblSwitchOffColor
        '
        Me.lblSwitchOffColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSwitchOffColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSwitchOffColor.Location = New System.Drawing.Point(9, 73)
        Me.lblSwitchOffColor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblSwitchOffColor.Name = "lblSwitchOffColor"
        Me.lblSwitchOffColor.Size = New System.Drawing.Size(75, 49)
        Me.lblSwitchOffColor.TabIndex = 19
        Me.lblSwitchOffColor.Text = "OFF色"
        Me.lblSwitchOffColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSwitchOnColor
        '
        Me.lblSwitchOnColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSwitchOnColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSwitchOnColor.Location = New System.Drawing.Point(9, 18)
        Me.lblSwitchOnColor.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSwitchOnColor.Name = "lblSwitchOnColor"
        Me.lblSwitchOnColor.Size = New System.Drawing.Size(75, 49)
        Me.lblSwitchOnColor.TabIndex = 15
        Me.lblSwitchOnColor.Text = "ON色"
        Me.lblSwitchOnColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSwitchSaveFile
        '
        Me.btnSwitchSaveFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSwitchSaveFile.Location = New System.Drawing.Point(102, 239)
        Me.btnSwitchSaveFile.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnSwitchSaveFile.Name = "btnSwitchSaveFile"
        Me.btnSwitchSaveFile.Size = New System.Drawing.Size(90, 23)
        Me.btnSwitchSaveFile.TabIndex = 6
        Me.btnSwitchSaveFile.TabStop = False
        Me.btnSwitchSaveFile.Text = "ファイル保存..."
        Me.btnSwitchSaveFile.UseVisualStyleBackColor = True
        '
        'btnSwitchLoadFile
        '
        Me.btnSwitchLoadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSwitchLoadFile.Location = New System.Drawing.Point(9, 239)
        Me.btnSwitchLoadFile.Name = "btnSwitchLoadFile"
        Me.btnSwitchLoadFile.Size = New System.Drawing.Size(90, 23)
        Me.btnSwitchLoadFile.TabIndex = 5
        Me.btnSwitchLoadFile.TabStop = False
        Me.btnSwitchLoadFile.Text = "ファイル読込..."
        Me.btnSwitchLoadFile.UseVisualStyleBackColor = True
        '
        'ucSwitchTextList
        '
        Me.ucSwitchTextList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucSwitchTextList.LoadFileButton = Me.btnSwitchLoadFile
        Me.ucSwitchTextList.Location = New System.Drawing.Point(9, 128)
        Me.ucSwitchTextList.Name = "ucSwitchTextList"
        Me.ucSwitchTextList.SaveFileButton = Me.btnSwitchSaveFile
        Me.ucSwitchTextList.Size = New System.Drawing.Size(428, 105)
        Me.ucSwitchTextList.TabIndex = 4
        '
        'grpList
        '
        Me.grpList.Controls.Add(Me.btnListSaveFile)
        Me.grpList.Controls.Add(Me.btnListLoadFile)
        Me.grpList.Controls.Add(Me.ucListTextList)
        Me.grpList.Controls.Add(Me.lblListSettings)
        Me.grpList.Controls.Add(Me.chkListGroupFilter)
        Me.grpList.Controls.Add(Me.chkListSelectOnly)
        Me.grpList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpList.Location = New System.Drawing.Point(9, 3)
        Me.grpList.Name = "grpList"
        Me.grpList.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpList.Size = New System.Drawing.Size(446, 271)
        Me.grpList.TabIndex = 3
        Me.grpList.TabStop = False
        Me.grpList.Text = "List"
        '
        'btnListSaveFile
        '
        Me.btnListSaveFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnListSaveFile.Location = New System.Drawing.Point(102, 239)
        Me.btnListSaveFile.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnListSaveFile.Name = "btnListSaveFile"
        Me.btnListSaveFile.Size = New System.Drawing.Size(90, 23)
        Me.btnListSaveFile.TabIndex = 4
        Me.btnListSaveFile.TabStop = False
        Me.btnListSaveFile.Text = "ファイル保存..."
        Me.btnListSaveFile.UseVisualStyleBackColor = True
        '
        'btnListLoadFile
        '
        Me.btnListLoadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnListLoadFile.Location = New System.Drawing.Point(9, 239)
        Me.btnListLoadFile.Name = "btnListLoadFile"
        Me.btnListLoadFile.Size = New System.Drawing.Size(90, 23)
        Me.btnListLoadFile.TabIndex = 3
        Me.btnListLoadFile.TabStop = False
        Me.btnListLoadFile.Text = "ファイル読込..."
        Me.btnListLoadFile.UseVisualStyleBackColor = True
        '
        'ucListTextList
        '
        Me.ucListTextList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucListTextList.LoadFileButton = Me.btnListLoadFile
        Me.ucListTextList.Location = New System.Drawing.Point(9, 59)
        Me.ucListTextList.Name = "ucListTextList"
        Me.ucListTextList.SaveFileButton = Me.btnListSaveFile
        Me.ucListTextList.Size = New System.Drawing.Size(428, 174)
        Me.ucListTextList.TabIndex = 2
        '
        'lblListSettings
        '
        Me.lblListSettings.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblListSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblListSettings.Location = New System.Drawing.Point(9, 18)
        Me.lblListSettings.Margin = New System.Windows.Forms.Padding(3)
        Me.lblListSettings.Name = "lblListSettings"
        Me.lblListSettings.Size = New System.Drawing.Size(75, 35)
        Me.lblListSettings.TabIndex = 16
        Me.lblListSettings.Text = "リスト設定"
        Me.lblListSettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkListGroupFilter
        '
        Me.chkListGroupFilter.AutoSize = True
        Me.chkListGroupFilter.Location = New System.Drawing.Point(90, 37)
        Me.chkListGroupFilter.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.chkListGroupFilter.Name = "chkListGroupFilter"
        Me.chkListGroupFilter.Size = New System.Drawing.Size(157, 16)
        Me.chkListGroupFilter.TabIndex = 1
        Me.chkListGroupFilter.Text = "グループ絞り込みに利用する"
        Me.chkListGroupFilter.UseVisualStyleBackColor = True
        '
        'chkListSelectOnly
        '
        Me.chkListSelectOnly.AutoSize = True
        Me.chkListSelectOnly.Location = New System.Drawing.Point(90, 18)
        Me.chkListSelectOnly.Name = "chkListSelectOnly"
        Me.chkListSelectOnly.Size = New System.Drawing.Size(129, 16)
        Me.chkListSelectOnly.TabIndex = 0
        Me.chkListSelectOnly.Text = "選択のみ（入力不可）"
        Me.chkListSelectOnly.UseVisualStyleBackColor = True
        '
        'grpNumber
        '
        Me.grpNumber.Controls.Add(Me.cboNumberFormat)
        Me.grpNumber.Controls.Add(Me.lblNumberFormat)
        Me.grpNumber.Controls.Add(Me.numNumberInitialValue)
        Me.grpNumber.Controls.Add(Me.lblNumberInitialValue)
        Me.grpNumber.Controls.Add(Me.lblNumberSep)
        Me.grpNumber.Controls.Add(Me.numNumberMax)
        Me.grpNumber.Controls.Add(Me.numNumberMin)
        Me.grpNumber.Controls.Add(Me.lblNumberMinMax)
        Me.grpNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpNumber.Location = New System.Drawing.Point(9, 3)
        Me.grpNumber.Name = "grpNumber"
        Me.grpNumber.Padding = New System.Windows.Forms.Padding(9, 3, 9, 9)
        Me.grpNumber.Size = New System.Drawing.Size(446, 271)
        Me.grpNumber.TabIndex = 2
        Me.grpNumber.TabStop = False
        Me.grpNumber.Text = "Number"
        '
        'cboNumberFormat
        '
        Me.cboNumberFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboNumberFormat.FormattingEnabled = True
        Me.cboNumberFormat.Items.AddRange(New Object() {"0", "#", "#,##0"})
        Me.cboNumberFormat.Location = New System.Drawing.Point(87, 65)
        Me.cboNumberFormat.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboNumberFormat.Name = "cboNumberFormat"
        Me.cboNumberFormat.Size = New System.Drawing.Size(350, 20)
        Me.cboNumberFormat.TabIndex = 3
        '
        'lblNumberFormat
        '
        Me.lblNumberFormat.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNumberFormat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumberFormat.Location = New System.Drawing.Point(9, 65)
        Me.lblNumberFormat.Margin = New System.Windows.Forms.Padding(3)
        Me.lblNumberFormat.Name = "lblNumberFormat"
        Me.lblNumberFormat.Size = New System.Drawing.Size(75, 19)
        Me.lblNumberFormat.TabIndex = 20
        Me.lblNumberFormat.Text = "Format"
        Me.lblNumberFormat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numNumberInitialValue
        '
        Me.numNumberInitialValue.Location = New System.Drawing.Point(87, 40)
        Me.numNumberInitialValue.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numNumberInitialValue.Name = "numNumberInitialValue"
        Me.numNumberInitialValue.Size = New System.Drawing.Size(80, 19)
        Me.numNumberInitialValue.TabIndex = 2
        Me.numNumberInitialValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNumberInitialValue
        '
        Me.lblNumberInitialValue.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNumberInitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumberInitialValue.Location = New System.Drawing.Point(9, 40)
        Me.lblNumberInitialValue.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblNumberInitialValue.Name = "lblNumberInitialValue"
        Me.lblNumberInitialValue.Size = New System.Drawing.Size(75, 19)
        Me.lblNumberInitialValue.TabIndex = 17
        Me.lblNumberInitialValue.Text = "初期値"
        Me.lblNumberInitialValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumberSep
        '
        Me.lblNumberSep.AutoSize = True
        Me.lblNumberSep.Location = New System.Drawing.Point(173, 18)
        Me.lblNumberSep.Name = "lblNumberSep"
        Me.lblNumberSep.Size = New System.Drawing.Size(17, 12)
        Me.lblNumberSep.TabIndex = 16
        Me.lblNumberSep.Text = "～"
        '
        'numNumberMax
        '
        Me.numNumberMax.Location = New System.Drawing.Point(196, 18)
        Me.numNumberMax.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.numNumberMax.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.numNumberMax.Name = "numNumberMax"
        Me.numNumberMax.Size = New System.Drawing.Size(80, 19)
        Me.numNumberMax.TabIndex = 1
        Me.numNumberMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numNumberMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numNumberMin
        '
        Me.numNumberMin.Location = New System.Drawing.Point(87, 18)
        Me.numNumberMin.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numNumberMin.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.numNumberMin.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.numNumberMin.Name = "numNumberMin"
        Me.numNumberMin.Size = New System.Drawing.Size(80, 19)
        Me.numNumberMin.TabIndex = 0
        Me.numNumberMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNumberMinMax
        '
        Me.lblNumberMinMax.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNumberMinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumberMinMax.Location = New System.Drawing.Point(9, 18)
        Me.lblNumberMinMax.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblNumberMinMax.Name = "lblNumberMinMax"
        Me.lblNumberMinMax.Size = New System.Drawing.Size(75, 19)
        Me.lblNumberMinMax.TabIndex = 6
        Me.lblNumberMinMax.Text = "範囲"
        Me.lblNumberMinMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpText
        '
        Me.grpText.Controls.Add(Me.chkTextUseEditButton)
        Me.grpText.Controls.Add(Me.lblTextSettings)
        Me.grpText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpText.Location = New System.Drawing.Point(9, 3)
        Me.grpText.Name = "grpText"
        Me.grpText.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpText.Size = New System.Drawing.Size(446, 271)
        Me.grpText.TabIndex = 1
        Me.grpText.TabStop = False
        Me.grpText.Text = "Text"
        '
        'chkTextUseEditButton
        '
        Me.chkTextUseEditButton.AutoSize = True
        Me.chkTextUseEditButton.Location = New System.Drawing.Point(90, 20)
        Me.chkTextUseEditButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkTextUseEditButton.Name = "chkTextUseEditButton"
        Me.chkTextUseEditButton.Size = New System.Drawing.Size(127, 16)
        Me.chkTextUseEditButton.TabIndex = 0
        Me.chkTextUseEditButton.Text = "編集ボタンを利用する"
        Me.chkTextUseEditButton.UseVisualStyleBackColor = True
        '
        'lblTextSettings
        '
        Me.lblTextSettings.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextSettings.Location = New System.Drawing.Point(9, 18)
        Me.lblTextSettings.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTextSettings.Name = "lblTextSettings"
        Me.lblTextSettings.Size = New System.Drawing.Size(75, 20)
        Me.lblTextSettings.TabIndex = 6
        Me.lblTextSettings.Text = "ボタン"
        Me.lblTextSettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.lblName.TabIndex = 17
        Me.lblName.Text = "項目名"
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
        Me.pnlBasic.Size = New System.Drawing.Size(464, 126)
        Me.pnlBasic.TabIndex = 0
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.lblUse)
        Me.grpBasic.Controls.Add(Me.chkUse)
        Me.grpBasic.Controls.Add(Me.lblID)
        Me.grpBasic.Controls.Add(Me.cboItemType)
        Me.grpBasic.Controls.Add(Me.txtName)
        Me.grpBasic.Controls.Add(Me.lblCaption)
        Me.grpBasic.Controls.Add(Me.txtID)
        Me.grpBasic.Controls.Add(Me.lblName)
        Me.grpBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpBasic.Location = New System.Drawing.Point(9, 6)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpBasic.Size = New System.Drawing.Size(446, 117)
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
        Me.lblUse.TabIndex = 63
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
        Me.chkUse.Size = New System.Drawing.Size(118, 16)
        Me.chkUse.TabIndex = 0
        Me.chkUse.Text = "この項目を使用する"
        Me.chkUse.UseVisualStyleBackColor = True
        '
        'pnlOther
        '
        Me.pnlOther.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlOther.Controls.Add(Me.grpTextFile)
        Me.pnlOther.Controls.Add(Me.grpText)
        Me.pnlOther.Controls.Add(Me.grpNumber)
        Me.pnlOther.Controls.Add(Me.grpList)
        Me.pnlOther.Controls.Add(Me.grpSwitch)
        Me.pnlOther.Controls.Add(Me.grpLabel)
        Me.pnlOther.Location = New System.Drawing.Point(0, 126)
        Me.pnlOther.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlOther.Name = "pnlOther"
        Me.pnlOther.Padding = New System.Windows.Forms.Padding(9, 3, 9, 3)
        Me.pnlOther.Size = New System.Drawing.Size(464, 277)
        Me.pnlOther.TabIndex = 1
        '
        'grpTextFile
        '
        Me.grpTextFile.Controls.Add(Me.chkTextFileUseOpenButton)
        Me.grpTextFile.Controls.Add(Me.lblTextFileUseOpenButton)
        Me.grpTextFile.Controls.Add(Me.btnTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.lblTextFileFolderPath)
        Me.grpTextFile.Controls.Add(Me.cboTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.lblTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.ucTextFileFolderPath)
        Me.grpTextFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpTextFile.Location = New System.Drawing.Point(9, 3)
        Me.grpTextFile.Name = "grpTextFile"
        Me.grpTextFile.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpTextFile.Size = New System.Drawing.Size(446, 271)
        Me.grpTextFile.TabIndex = 5
        Me.grpTextFile.TabStop = False
        Me.grpTextFile.Text = "TextFile"
        '
        'btnTextFileFileName
        '
        Me.btnTextFileFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTextFileFileName.Location = New System.Drawing.Point(374, 39)
        Me.btnTextFileFileName.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnTextFileFileName.Name = "btnTextFileFileName"
        Me.btnTextFileFileName.Size = New System.Drawing.Size(60, 23)
        Me.btnTextFileFileName.TabIndex = 7
        Me.btnTextFileFileName.TabStop = False
        Me.btnTextFileFileName.Text = "参照..."
        Me.btnTextFileFileName.UseVisualStyleBackColor = True
        '
        'lblTextFileFolderPath
        '
        Me.lblTextFileFolderPath.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextFileFolderPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextFileFolderPath.Location = New System.Drawing.Point(9, 18)
        Me.lblTextFileFolderPath.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTextFileFolderPath.Name = "lblTextFileFolderPath"
        Me.lblTextFileFolderPath.Size = New System.Drawing.Size(75, 19)
        Me.lblTextFileFolderPath.TabIndex = 3
        Me.lblTextFileFolderPath.Text = "フォルダ"
        Me.lblTextFileFolderPath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboTextFileFileName
        '
        Me.cboTextFileFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTextFileFileName.FormattingEnabled = True
        Me.cboTextFileFileName.Location = New System.Drawing.Point(87, 40)
        Me.cboTextFileFileName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboTextFileFileName.Name = "cboTextFileFileName"
        Me.cboTextFileFileName.Size = New System.Drawing.Size(284, 20)
        Me.cboTextFileFileName.TabIndex = 6
        '
        'lblTextFileFileName
        '
        Me.lblTextFileFileName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextFileFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextFileFileName.Location = New System.Drawing.Point(9, 40)
        Me.lblTextFileFileName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblTextFileFileName.Name = "lblTextFileFileName"
        Me.lblTextFileFileName.Size = New System.Drawing.Size(75, 20)
        Me.lblTextFileFileName.TabIndex = 5
        Me.lblTextFileFileName.Text = "ファイル名"
        Me.lblTextFileFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucTextFileFolderPath
        '
        Me.ucTextFileFolderPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTextFileFolderPath.Description = "画像フォルダの選択"
        Me.ucTextFileFolderPath.FolderPath = ""
        Me.ucTextFileFolderPath.Location = New System.Drawing.Point(87, 16)
        Me.ucTextFileFolderPath.Margin = New System.Windows.Forms.Padding(0, 1, 3, 1)
        Me.ucTextFileFolderPath.Name = "ucTextFileFolderPath"
        Me.ucTextFileFolderPath.Size = New System.Drawing.Size(347, 23)
        Me.ucTextFileFolderPath.TabIndex = 4
        '
        'chkTextFileUseOpenButton
        '
        Me.chkTextFileUseOpenButton.AutoSize = True
        Me.chkTextFileUseOpenButton.Location = New System.Drawing.Point(90, 68)
        Me.chkTextFileUseOpenButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkTextFileUseOpenButton.Name = "chkTextFileUseOpenButton"
        Me.chkTextFileUseOpenButton.Size = New System.Drawing.Size(121, 16)
        Me.chkTextFileUseOpenButton.TabIndex = 8
        Me.chkTextFileUseOpenButton.Text = "開くボタンを利用する"
        Me.chkTextFileUseOpenButton.UseVisualStyleBackColor = True
        '
        'lblTextFileUseOpenButton
        '
        Me.lblTextFileUseOpenButton.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextFileUseOpenButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextFileUseOpenButton.Location = New System.Drawing.Point(9, 66)
        Me.lblTextFileUseOpenButton.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTextFileUseOpenButton.Name = "lblTextFileUseOpenButton"
        Me.lblTextFileUseOpenButton.Size = New System.Drawing.Size(75, 20)
        Me.lblTextFileUseOpenButton.TabIndex = 9
        Me.lblTextFileUseOpenButton.Text = "ボタン"
        Me.lblTextFileUseOpenButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSelectorItemEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 441)
        Me.Controls.Add(Me.pnlOther)
        Me.Controls.Add(Me.pnlBasic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 440)
        Me.Name = "frmSelectorItemEdit"
        Me.ShowInTaskbar = False
        Me.Text = "セレクター項目設定"
        Me.Controls.SetChildIndex(Me.pnlBasic, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlOther, 0)
        Me.grpLabel.ResumeLayout(False)
        Me.grpLabel.PerformLayout()
        Me.grpSwitch.ResumeLayout(False)
        Me.grpList.ResumeLayout(False)
        Me.grpList.PerformLayout()
        Me.grpNumber.ResumeLayout(False)
        Me.grpNumber.PerformLayout()
        CType(Me.numNumberInitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNumberMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNumberMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpText.ResumeLayout(False)
        Me.grpText.PerformLayout()
        Me.pnlBasic.ResumeLayout(False)
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.pnlOther.ResumeLayout(False)
        Me.grpTextFile.ResumeLayout(False)
        Me.grpTextFile.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents cboItemType As ComboBoxEx
    Friend WithEvents grpLabel As System.Windows.Forms.GroupBox
    Friend WithEvents txtLabelText As System.Windows.Forms.TextBox
    Friend WithEvents lblLabelText As System.Windows.Forms.Label
    Friend WithEvents grpSwitch As System.Windows.Forms.GroupBox
    Friend WithEvents grpList As System.Windows.Forms.GroupBox
    Friend WithEvents grpNumber As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumberMinMax As System.Windows.Forms.Label
    Friend WithEvents grpText As System.Windows.Forms.GroupBox
    Friend WithEvents lblTextSettings As System.Windows.Forms.Label
    Friend WithEvents lblListSettings As System.Windows.Forms.Label
    Friend WithEvents chkListGroupFilter As CheckBoxEx
    Friend WithEvents chkListSelectOnly As CheckBoxEx
    Friend WithEvents numNumberMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numNumberMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNumberSep As System.Windows.Forms.Label
    Friend WithEvents numNumberInitialValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNumberInitialValue As System.Windows.Forms.Label
    Friend WithEvents chkTextUseEditButton As CheckBoxEx
    Friend WithEvents ucSwitchTextList As ucTextList
    Friend WithEvents btnSwitchSaveFile As ButtonEx
    Friend WithEvents btnSwitchLoadFile As ButtonEx
    Friend WithEvents btnListSaveFile As ButtonEx
    Friend WithEvents btnListLoadFile As ButtonEx
    Friend WithEvents ucListTextList As ucTextList
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblSwitchOffColor As System.Windows.Forms.Label
    Friend WithEvents lblSwitchOnColor As System.Windows.Forms.Label
    Friend WithEvents pnlBasic As System.Windows.Forms.Panel
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents pnlOther As System.Windows.Forms.Panel
    Friend WithEvents lblLabelBackColor As System.Windows.Forms.Label
    Friend WithEvents cbLabelForeColor As ColorBoxControl
    Friend WithEvents lblLabelForeColor As System.Windows.Forms.Label
    Friend WithEvents lblSwitchOnForeColor As System.Windows.Forms.Label
    Friend WithEvents lblSwitchOnBackColor As System.Windows.Forms.Label
    Friend WithEvents cbSwitchOnForeColor As ColorBoxControl
    Friend WithEvents cbSwitchOnBackColor As ColorBoxControl
    Friend WithEvents lblSwitchOffForeColor As System.Windows.Forms.Label
    Friend WithEvents lblSwitchOffBackColor As System.Windows.Forms.Label
    Friend WithEvents cbSwitchOffForeColor As ColorBoxControl
    Friend WithEvents cbSwitchOffBackColor As ColorBoxControl
    Friend WithEvents cboLabelHeightType As ComboBoxEx
    Friend WithEvents lblLabelHeightType As System.Windows.Forms.Label
    Friend WithEvents lblNumberFormat As System.Windows.Forms.Label
    Friend WithEvents cboNumberFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblUse As System.Windows.Forms.Label
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
    Friend WithEvents grpTextFile As System.Windows.Forms.GroupBox
    Friend WithEvents btnTextFileFileName As ButtonEx
    Friend WithEvents lblTextFileFolderPath As System.Windows.Forms.Label
    Friend WithEvents cboTextFileFileName As System.Windows.Forms.ComboBox
    Friend WithEvents lblTextFileFileName As System.Windows.Forms.Label
    Friend WithEvents ucTextFileFolderPath As FolderPathControl
    Friend WithEvents cbLabelBackColor As ColorBoxControl
    Friend WithEvents chkTextFileUseOpenButton As CheckBoxEx
    Friend WithEvents lblTextFileUseOpenButton As System.Windows.Forms.Label
End Class
