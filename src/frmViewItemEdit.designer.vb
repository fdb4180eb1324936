<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewItemEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewItemEdit))
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblLocationSep = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblSizeSep = New System.Windows.Forms.Label
        Me.lblSize = New System.Windows.Forms.Label
        Me.lblUse = New System.Windows.Forms.Label
        Me.lblCondition = New System.Windows.Forms.Label
        Me.cboConditionType = New System.Windows.Forms.ComboBox
        Me.lblConditionSep1 = New System.Windows.Forms.Label
        Me.btnBorderColorClear = New ButtonEx
        Me.lblBorderColor = New System.Windows.Forms.Label
        Me.btnBackColorClear = New ButtonEx
        Me.lblBackColor = New System.Windows.Forms.Label
        Me.cboItemType = New System.Windows.Forms.ComboBox
        Me.lblItemType = New System.Windows.Forms.Label
        Me.grpText = New System.Windows.Forms.GroupBox
        Me.ucTextTextSet = New ViewItemTextControl
        Me.btnTextText = New ButtonEx
        Me.cboTextText = New System.Windows.Forms.ComboBox
        Me.lblTextText = New System.Windows.Forms.Label
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpType = New System.Windows.Forms.TabPage
        Me.pnlType = New System.Windows.Forms.Panel
        Me.grpTextFile = New System.Windows.Forms.GroupBox
        Me.ucTextFileTextSet = New ViewItemTextControl
        Me.btnTextFileFileName = New ButtonEx
        Me.lblTextFileFolderPath = New System.Windows.Forms.Label
        Me.cboTextFileFileName = New System.Windows.Forms.ComboBox
        Me.lblTextFileFileName = New System.Windows.Forms.Label
        Me.ucTextFileFolderPath = New FolderPathControl
        Me.grpImageFile = New System.Windows.Forms.GroupBox
        Me.btnImageFileFileName = New ButtonEx
        Me.lblImageFileFolderPath = New System.Windows.Forms.Label
        Me.cboImageFileFileName = New System.Windows.Forms.ComboBox
        Me.cboImageFileLayout = New System.Windows.Forms.ComboBox
        Me.lblImageFileLayout = New System.Windows.Forms.Label
        Me.lblImageFileFileName = New System.Windows.Forms.Label
        Me.ucImageFileFolderPath = New FolderPathControl
        Me.tpCondition = New System.Windows.Forms.TabPage
        Me.pnlCondition = New System.Windows.Forms.Panel
        Me.grpCondition = New System.Windows.Forms.GroupBox
        Me.lblConditionSep2 = New System.Windows.Forms.Label
        Me.chkUseCondition = New System.Windows.Forms.CheckBox
        Me.cboCondition2 = New System.Windows.Forms.ComboBox
        Me.cboCondition1 = New System.Windows.Forms.ComboBox
        Me.tpColor = New System.Windows.Forms.TabPage
        Me.pnlColor = New System.Windows.Forms.Panel
        Me.grpColor = New System.Windows.Forms.GroupBox
        Me.cbBackColor = New ColorBoxControl
        Me.cbBorderColor = New ColorBoxControl
        Me.tpPadding = New System.Windows.Forms.TabPage
        Me.pnlPadding = New System.Windows.Forms.Panel
        Me.grpPadding = New System.Windows.Forms.GroupBox
        Me.lblPaddingR = New System.Windows.Forms.Label
        Me.lblPadding = New System.Windows.Forms.Label
        Me.lblPaddingB = New System.Windows.Forms.Label
        Me.numPaddingB = New System.Windows.Forms.NumericUpDown
        Me.lblPaddingL = New System.Windows.Forms.Label
        Me.numPaddingT = New System.Windows.Forms.NumericUpDown
        Me.lblPaddingT = New System.Windows.Forms.Label
        Me.numPaddingL = New System.Windows.Forms.NumericUpDown
        Me.numPaddingR = New System.Windows.Forms.NumericUpDown
        Me.lblPaddingSep1 = New System.Windows.Forms.Label
        Me.lblPaddingSep3 = New System.Windows.Forms.Label
        Me.chkUse = New System.Windows.Forms.CheckBox
        Me.numLocationY = New System.Windows.Forms.NumericUpDown
        Me.numLocationX = New System.Windows.Forms.NumericUpDown
        Me.numSizeW = New System.Windows.Forms.NumericUpDown
        Me.numSizeH = New System.Windows.Forms.NumericUpDown
        Me.pnlBasic = New System.Windows.Forms.Panel
        Me.grpBasic = New System.Windows.Forms.GroupBox
        Me.pnlTabTable = New System.Windows.Forms.Panel
        Me.grpText.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.tpType.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.grpTextFile.SuspendLayout()
        Me.grpImageFile.SuspendLayout()
        Me.tpCondition.SuspendLayout()
        Me.pnlCondition.SuspendLayout()
        Me.grpCondition.SuspendLayout()
        Me.tpColor.SuspendLayout()
        Me.pnlColor.SuspendLayout()
        Me.grpColor.SuspendLayout()
        Me.tpPadding.SuspendLayout()
        Me.pnlPadding.SuspendLayout()
        Me.grpPadding.SuspendLayout()
        CType(Me.numPaddingB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPaddingT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPaddingL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPaddingR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLocationY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLocationX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSizeW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSizeH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBasic.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.pnlTabTable.SuspendLayout()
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
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtName.Location = New System.Drawing.Point(87, 40)
        Me.txtName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(350, 19)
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
        Me.lblName.TabIndex = 20
        Me.lblName.Text = "項目名"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLocationSep
        '
        Me.lblLocationSep.Location = New System.Drawing.Point(173, 62)
        Me.lblLocationSep.Name = "lblLocationSep"
        Me.lblLocationSep.Size = New System.Drawing.Size(20, 19)
        Me.lblLocationSep.TabIndex = 28
        Me.lblLocationSep.Text = ","
        Me.lblLocationSep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLocation.Location = New System.Drawing.Point(9, 62)
        Me.lblLocation.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(75, 19)
        Me.lblLocation.TabIndex = 25
        Me.lblLocation.Text = "位置"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSizeSep
        '
        Me.lblSizeSep.Location = New System.Drawing.Point(173, 84)
        Me.lblSizeSep.Name = "lblSizeSep"
        Me.lblSizeSep.Size = New System.Drawing.Size(20, 19)
        Me.lblSizeSep.TabIndex = 32
        Me.lblSizeSep.Text = "x"
        Me.lblSizeSep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSize
        '
        Me.lblSize.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSize.Location = New System.Drawing.Point(9, 84)
        Me.lblSize.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(75, 19)
        Me.lblSize.TabIndex = 29
        Me.lblSize.Text = "サイズ"
        Me.lblSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUse
        '
        Me.lblUse.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUse.Location = New System.Drawing.Point(9, 18)
        Me.lblUse.Margin = New System.Windows.Forms.Padding(3)
        Me.lblUse.Name = "lblUse"
        Me.lblUse.Size = New System.Drawing.Size(75, 19)
        Me.lblUse.TabIndex = 33
        Me.lblUse.Text = "使用"
        Me.lblUse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCondition
        '
        Me.lblCondition.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCondition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCondition.Location = New System.Drawing.Point(9, 18)
        Me.lblCondition.Margin = New System.Windows.Forms.Padding(3)
        Me.lblCondition.Name = "lblCondition"
        Me.lblCondition.Size = New System.Drawing.Size(75, 108)
        Me.lblCondition.TabIndex = 35
        Me.lblCondition.Text = "条件"
        Me.lblCondition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboConditionType
        '
        Me.cboConditionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConditionType.FormattingEnabled = True
        Me.cboConditionType.Items.AddRange(New Object() {"と一致する", "と一致しない", "が含まれる", "が含まれない", "で始まる", "で始まらない", "で終わる", "で終わらない"})
        Me.cboConditionType.Location = New System.Drawing.Point(87, 106)
        Me.cboConditionType.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboConditionType.Name = "cboConditionType"
        Me.cboConditionType.Size = New System.Drawing.Size(100, 20)
        Me.cboConditionType.TabIndex = 3
        '
        'lblConditionSep1
        '
        Me.lblConditionSep1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConditionSep1.Location = New System.Drawing.Point(88, 64)
        Me.lblConditionSep1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblConditionSep1.Name = "lblConditionSep1"
        Me.lblConditionSep1.Size = New System.Drawing.Size(323, 19)
        Me.lblConditionSep1.TabIndex = 40
        Me.lblConditionSep1.Text = "は"
        Me.lblConditionSep1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBorderColorClear
        '
        Me.btnBorderColorClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorderColorClear.Location = New System.Drawing.Point(351, 18)
        Me.btnBorderColorClear.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.btnBorderColorClear.Name = "btnBorderColorClear"
        Me.btnBorderColorClear.Size = New System.Drawing.Size(60, 23)
        Me.btnBorderColorClear.TabIndex = 1
        Me.btnBorderColorClear.TabStop = False
        Me.btnBorderColorClear.Text = "クリア"
        Me.btnBorderColorClear.UseVisualStyleBackColor = True
        '
        'lblBorderColor
        '
        Me.lblBorderColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBorderColor.Location = New System.Drawing.Point(9, 18)
        Me.lblBorderColor.Margin = New System.Windows.Forms.Padding(3)
        Me.lblBorderColor.Name = "lblBorderColor"
        Me.lblBorderColor.Size = New System.Drawing.Size(75, 23)
        Me.lblBorderColor.TabIndex = 41
        Me.lblBorderColor.Text = "枠線色"
        Me.lblBorderColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBackColorClear
        '
        Me.btnBackColorClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBackColorClear.Location = New System.Drawing.Point(351, 44)
        Me.btnBackColorClear.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.btnBackColorClear.Name = "btnBackColorClear"
        Me.btnBackColorClear.Size = New System.Drawing.Size(60, 23)
        Me.btnBackColorClear.TabIndex = 3
        Me.btnBackColorClear.TabStop = False
        Me.btnBackColorClear.Text = "クリア"
        Me.btnBackColorClear.UseVisualStyleBackColor = True
        '
        'lblBackColor
        '
        Me.lblBackColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackColor.Location = New System.Drawing.Point(9, 44)
        Me.lblBackColor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblBackColor.Name = "lblBackColor"
        Me.lblBackColor.Size = New System.Drawing.Size(75, 23)
        Me.lblBackColor.TabIndex = 45
        Me.lblBackColor.Text = "背景色"
        Me.lblBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboItemType
        '
        Me.cboItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemType.FormattingEnabled = True
        Me.cboItemType.Location = New System.Drawing.Point(87, 109)
        Me.cboItemType.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboItemType.Name = "cboItemType"
        Me.cboItemType.Size = New System.Drawing.Size(121, 20)
        Me.cboItemType.TabIndex = 6
        '
        'lblItemType
        '
        Me.lblItemType.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblItemType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemType.Location = New System.Drawing.Point(9, 109)
        Me.lblItemType.Margin = New System.Windows.Forms.Padding(3)
        Me.lblItemType.Name = "lblItemType"
        Me.lblItemType.Size = New System.Drawing.Size(75, 20)
        Me.lblItemType.TabIndex = 50
        Me.lblItemType.Text = "種類"
        Me.lblItemType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpText
        '
        Me.grpText.Controls.Add(Me.ucTextTextSet)
        Me.grpText.Controls.Add(Me.btnTextText)
        Me.grpText.Controls.Add(Me.cboTextText)
        Me.grpText.Controls.Add(Me.lblTextText)
        Me.grpText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpText.Location = New System.Drawing.Point(9, 6)
        Me.grpText.Name = "grpText"
        Me.grpText.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpText.Size = New System.Drawing.Size(420, 202)
        Me.grpText.TabIndex = 1
        Me.grpText.TabStop = False
        Me.grpText.Text = "Text"
        '
        'ucTextTextSet
        '
        Me.ucTextTextSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTextTextSet.Location = New System.Drawing.Point(9, 44)
        Me.ucTextTextSet.MaximumSize = New System.Drawing.Size(10000, 91)
        Me.ucTextTextSet.MinimumSize = New System.Drawing.Size(0, 91)
        Me.ucTextTextSet.Name = "ucTextTextSet"
        Me.ucTextTextSet.Size = New System.Drawing.Size(402, 91)
        Me.ucTextTextSet.TabIndex = 2
        '
        'btnTextText
        '
        Me.btnTextText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTextText.Location = New System.Drawing.Point(351, 16)
        Me.btnTextText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnTextText.Name = "btnTextText"
        Me.btnTextText.Size = New System.Drawing.Size(60, 23)
        Me.btnTextText.TabIndex = 1
        Me.btnTextText.TabStop = False
        Me.btnTextText.Text = "編集..."
        Me.btnTextText.UseVisualStyleBackColor = True
        '
        'cboTextText
        '
        Me.cboTextText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTextText.FormattingEnabled = True
        Me.cboTextText.Location = New System.Drawing.Point(87, 18)
        Me.cboTextText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboTextText.Name = "cboTextText"
        Me.cboTextText.Size = New System.Drawing.Size(261, 20)
        Me.cboTextText.TabIndex = 0
        '
        'lblTextText
        '
        Me.lblTextText.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextText.Location = New System.Drawing.Point(9, 18)
        Me.lblTextText.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTextText.Name = "lblTextText"
        Me.lblTextText.Size = New System.Drawing.Size(75, 20)
        Me.lblTextText.TabIndex = 6
        Me.lblTextText.Text = "テキスト"
        Me.lblTextText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpType)
        Me.tc.Controls.Add(Me.tpCondition)
        Me.tc.Controls.Add(Me.tpColor)
        Me.tc.Controls.Add(Me.tpPadding)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Location = New System.Drawing.Point(9, 6)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(446, 243)
        Me.tc.TabIndex = 52
        '
        'tpType
        '
        Me.tpType.Controls.Add(Me.pnlType)
        Me.tpType.Location = New System.Drawing.Point(4, 22)
        Me.tpType.Name = "tpType"
        Me.tpType.Size = New System.Drawing.Size(438, 217)
        Me.tpType.TabIndex = 0
        Me.tpType.Text = "種類別"
        Me.tpType.UseVisualStyleBackColor = True
        '
        'pnlType
        '
        Me.pnlType.Controls.Add(Me.grpImageFile)
        Me.pnlType.Controls.Add(Me.grpTextFile)
        Me.pnlType.Controls.Add(Me.grpText)
        Me.pnlType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlType.Location = New System.Drawing.Point(0, 0)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.pnlType.Size = New System.Drawing.Size(438, 217)
        Me.pnlType.TabIndex = 0
        '
        'grpTextFile
        '
        Me.grpTextFile.Controls.Add(Me.ucTextFileTextSet)
        Me.grpTextFile.Controls.Add(Me.btnTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.lblTextFileFolderPath)
        Me.grpTextFile.Controls.Add(Me.cboTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.lblTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.ucTextFileFolderPath)
        Me.grpTextFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpTextFile.Location = New System.Drawing.Point(9, 6)
        Me.grpTextFile.Name = "grpTextFile"
        Me.grpTextFile.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpTextFile.Size = New System.Drawing.Size(420, 202)
        Me.grpTextFile.TabIndex = 2
        Me.grpTextFile.TabStop = False
        Me.grpTextFile.Text = "TextFile"
        '
        'ucTextFileTextSet
        '
        Me.ucTextFileTextSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTextFileTextSet.Location = New System.Drawing.Point(9, 66)
        Me.ucTextFileTextSet.MaximumSize = New System.Drawing.Size(10000, 91)
        Me.ucTextFileTextSet.MinimumSize = New System.Drawing.Size(0, 91)
        Me.ucTextFileTextSet.Name = "ucTextFileTextSet"
        Me.ucTextFileTextSet.Size = New System.Drawing.Size(402, 91)
        Me.ucTextFileTextSet.TabIndex = 3
        '
        'btnTextFileFileName
        '
        Me.btnTextFileFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTextFileFileName.Location = New System.Drawing.Point(351, 39)
        Me.btnTextFileFileName.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnTextFileFileName.Name = "btnTextFileFileName"
        Me.btnTextFileFileName.Size = New System.Drawing.Size(60, 23)
        Me.btnTextFileFileName.TabIndex = 2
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
        Me.lblTextFileFolderPath.TabIndex = 0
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
        Me.cboTextFileFileName.Size = New System.Drawing.Size(261, 20)
        Me.cboTextFileFileName.TabIndex = 1
        '
        'lblTextFileFileName
        '
        Me.lblTextFileFileName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextFileFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextFileFileName.Location = New System.Drawing.Point(9, 40)
        Me.lblTextFileFileName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblTextFileFileName.Name = "lblTextFileFileName"
        Me.lblTextFileFileName.Size = New System.Drawing.Size(75, 20)
        Me.lblTextFileFileName.TabIndex = 1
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
        Me.ucTextFileFolderPath.Size = New System.Drawing.Size(324, 23)
        Me.ucTextFileFolderPath.TabIndex = 0
        '
        'grpImageFile
        '
        Me.grpImageFile.Controls.Add(Me.btnImageFileFileName)
        Me.grpImageFile.Controls.Add(Me.lblImageFileFolderPath)
        Me.grpImageFile.Controls.Add(Me.cboImageFileFileName)
        Me.grpImageFile.Controls.Add(Me.cboImageFileLayout)
        Me.grpImageFile.Controls.Add(Me.lblImageFileLayout)
        Me.grpImageFile.Controls.Add(Me.lblImageFileFileName)
        Me.grpImageFile.Controls.Add(Me.ucImageFileFolderPath)
        Me.grpImageFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpImageFile.Location = New System.Drawing.Point(9, 6)
        Me.grpImageFile.Name = "grpImageFile"
        Me.grpImageFile.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpImageFile.Size = New System.Drawing.Size(420, 202)
        Me.grpImageFile.TabIndex = 1
        Me.grpImageFile.TabStop = False
        Me.grpImageFile.Text = "ImageFile"
        '
        'btnImageFileFileName
        '
        Me.btnImageFileFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImageFileFileName.Location = New System.Drawing.Point(351, 39)
        Me.btnImageFileFileName.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnImageFileFileName.Name = "btnImageFileFileName"
        Me.btnImageFileFileName.Size = New System.Drawing.Size(60, 23)
        Me.btnImageFileFileName.TabIndex = 2
        Me.btnImageFileFileName.TabStop = False
        Me.btnImageFileFileName.Text = "参照..."
        Me.btnImageFileFileName.UseVisualStyleBackColor = True
        '
        'lblImageFileFolderPath
        '
        Me.lblImageFileFolderPath.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblImageFileFolderPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImageFileFolderPath.Location = New System.Drawing.Point(9, 18)
        Me.lblImageFileFolderPath.Margin = New System.Windows.Forms.Padding(3)
        Me.lblImageFileFolderPath.Name = "lblImageFileFolderPath"
        Me.lblImageFileFolderPath.Size = New System.Drawing.Size(75, 19)
        Me.lblImageFileFolderPath.TabIndex = 60
        Me.lblImageFileFolderPath.Text = "フォルダ"
        Me.lblImageFileFolderPath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboImageFileFileName
        '
        Me.cboImageFileFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboImageFileFileName.FormattingEnabled = True
        Me.cboImageFileFileName.Location = New System.Drawing.Point(87, 40)
        Me.cboImageFileFileName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboImageFileFileName.Name = "cboImageFileFileName"
        Me.cboImageFileFileName.Size = New System.Drawing.Size(261, 20)
        Me.cboImageFileFileName.TabIndex = 1
        '
        'cboImageFileLayout
        '
        Me.cboImageFileLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboImageFileLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImageFileLayout.FormattingEnabled = True
        Me.cboImageFileLayout.Location = New System.Drawing.Point(87, 66)
        Me.cboImageFileLayout.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboImageFileLayout.Name = "cboImageFileLayout"
        Me.cboImageFileLayout.Size = New System.Drawing.Size(261, 20)
        Me.cboImageFileLayout.TabIndex = 3
        '
        'lblImageFileLayout
        '
        Me.lblImageFileLayout.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblImageFileLayout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImageFileLayout.Location = New System.Drawing.Point(9, 66)
        Me.lblImageFileLayout.Margin = New System.Windows.Forms.Padding(3)
        Me.lblImageFileLayout.Name = "lblImageFileLayout"
        Me.lblImageFileLayout.Size = New System.Drawing.Size(75, 20)
        Me.lblImageFileLayout.TabIndex = 15
        Me.lblImageFileLayout.Text = "レイアウト"
        Me.lblImageFileLayout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblImageFileFileName
        '
        Me.lblImageFileFileName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblImageFileFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImageFileFileName.Location = New System.Drawing.Point(9, 40)
        Me.lblImageFileFileName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblImageFileFileName.Name = "lblImageFileFileName"
        Me.lblImageFileFileName.Size = New System.Drawing.Size(75, 20)
        Me.lblImageFileFileName.TabIndex = 6
        Me.lblImageFileFileName.Text = "ファイル名"
        Me.lblImageFileFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucImageFileFolderPath
        '
        Me.ucImageFileFolderPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucImageFileFolderPath.Description = "画像フォルダの選択"
        Me.ucImageFileFolderPath.FolderPath = ""
        Me.ucImageFileFolderPath.Location = New System.Drawing.Point(87, 16)
        Me.ucImageFileFolderPath.Margin = New System.Windows.Forms.Padding(0, 1, 3, 1)
        Me.ucImageFileFolderPath.Name = "ucImageFileFolderPath"
        Me.ucImageFileFolderPath.Size = New System.Drawing.Size(324, 23)
        Me.ucImageFileFolderPath.TabIndex = 0
        '
        'tpCondition
        '
        Me.tpCondition.Controls.Add(Me.pnlCondition)
        Me.tpCondition.Location = New System.Drawing.Point(4, 22)
        Me.tpCondition.Name = "tpCondition"
        Me.tpCondition.Size = New System.Drawing.Size(438, 217)
        Me.tpCondition.TabIndex = 1
        Me.tpCondition.Text = "条件"
        Me.tpCondition.UseVisualStyleBackColor = True
        '
        'pnlCondition
        '
        Me.pnlCondition.Controls.Add(Me.grpCondition)
        Me.pnlCondition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCondition.Location = New System.Drawing.Point(0, 0)
        Me.pnlCondition.Name = "pnlCondition"
        Me.pnlCondition.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.pnlCondition.Size = New System.Drawing.Size(438, 217)
        Me.pnlCondition.TabIndex = 0
        '
        'grpCondition
        '
        Me.grpCondition.Controls.Add(Me.lblCondition)
        Me.grpCondition.Controls.Add(Me.lblConditionSep2)
        Me.grpCondition.Controls.Add(Me.cboConditionType)
        Me.grpCondition.Controls.Add(Me.chkUseCondition)
        Me.grpCondition.Controls.Add(Me.lblConditionSep1)
        Me.grpCondition.Controls.Add(Me.cboCondition2)
        Me.grpCondition.Controls.Add(Me.cboCondition1)
        Me.grpCondition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCondition.Location = New System.Drawing.Point(9, 6)
        Me.grpCondition.Name = "grpCondition"
        Me.grpCondition.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpCondition.Size = New System.Drawing.Size(420, 202)
        Me.grpCondition.TabIndex = 0
        Me.grpCondition.TabStop = False
        Me.grpCondition.Text = "表示条件・出力条件"
        '
        'lblConditionSep2
        '
        Me.lblConditionSep2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConditionSep2.Location = New System.Drawing.Point(190, 107)
        Me.lblConditionSep2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblConditionSep2.Name = "lblConditionSep2"
        Me.lblConditionSep2.Size = New System.Drawing.Size(221, 19)
        Me.lblConditionSep2.TabIndex = 44
        Me.lblConditionSep2.Text = "時に表示"
        Me.lblConditionSep2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkUseCondition
        '
        Me.chkUseCondition.AutoSize = True
        Me.chkUseCondition.Checked = True
        Me.chkUseCondition.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseCondition.Location = New System.Drawing.Point(90, 20)
        Me.chkUseCondition.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkUseCondition.Name = "chkUseCondition"
        Me.chkUseCondition.Size = New System.Drawing.Size(100, 16)
        Me.chkUseCondition.TabIndex = 0
        Me.chkUseCondition.Text = "条件を利用する"
        Me.chkUseCondition.UseVisualStyleBackColor = True
        '
        'cboCondition2
        '
        Me.cboCondition2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCondition2.FormattingEnabled = True
        Me.cboCondition2.Location = New System.Drawing.Point(87, 83)
        Me.cboCondition2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboCondition2.Name = "cboCondition2"
        Me.cboCondition2.Size = New System.Drawing.Size(324, 20)
        Me.cboCondition2.TabIndex = 2
        '
        'cboCondition1
        '
        Me.cboCondition1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCondition1.FormattingEnabled = True
        Me.cboCondition1.Location = New System.Drawing.Point(87, 41)
        Me.cboCondition1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboCondition1.Name = "cboCondition1"
        Me.cboCondition1.Size = New System.Drawing.Size(324, 20)
        Me.cboCondition1.TabIndex = 1
        '
        'tpColor
        '
        Me.tpColor.Controls.Add(Me.pnlColor)
        Me.tpColor.Location = New System.Drawing.Point(4, 22)
        Me.tpColor.Name = "tpColor"
        Me.tpColor.Size = New System.Drawing.Size(438, 217)
        Me.tpColor.TabIndex = 2
        Me.tpColor.Text = "色"
        Me.tpColor.UseVisualStyleBackColor = True
        '
        'pnlColor
        '
        Me.pnlColor.Controls.Add(Me.grpColor)
        Me.pnlColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlColor.Location = New System.Drawing.Point(0, 0)
        Me.pnlColor.Name = "pnlColor"
        Me.pnlColor.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.pnlColor.Size = New System.Drawing.Size(438, 217)
        Me.pnlColor.TabIndex = 0
        '
        'grpColor
        '
        Me.grpColor.Controls.Add(Me.cbBackColor)
        Me.grpColor.Controls.Add(Me.cbBorderColor)
        Me.grpColor.Controls.Add(Me.lblBorderColor)
        Me.grpColor.Controls.Add(Me.lblBackColor)
        Me.grpColor.Controls.Add(Me.btnBackColorClear)
        Me.grpColor.Controls.Add(Me.btnBorderColorClear)
        Me.grpColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpColor.Location = New System.Drawing.Point(9, 6)
        Me.grpColor.Name = "grpColor"
        Me.grpColor.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpColor.Size = New System.Drawing.Size(420, 202)
        Me.grpColor.TabIndex = 0
        Me.grpColor.TabStop = False
        Me.grpColor.Text = "枠線色・背景色"
        '
        'cbBackColor
        '
        Me.cbBackColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbBackColor.Color = System.Drawing.Color.Transparent
        Me.cbBackColor.Label = Me.lblBackColor
        Me.cbBackColor.Location = New System.Drawing.Point(87, 44)
        Me.cbBackColor.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cbBackColor.Name = "cbBackColor"
        Me.cbBackColor.Size = New System.Drawing.Size(261, 23)
        Me.cbBackColor.TabIndex = 2
        '
        'cbBorderColor
        '
        Me.cbBorderColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbBorderColor.Color = System.Drawing.Color.Transparent
        Me.cbBorderColor.Label = Me.lblBorderColor
        Me.cbBorderColor.Location = New System.Drawing.Point(87, 18)
        Me.cbBorderColor.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbBorderColor.Name = "cbBorderColor"
        Me.cbBorderColor.Size = New System.Drawing.Size(261, 23)
        Me.cbBorderColor.TabIndex = 0
        '
        'tpPadding
        '
        Me.tpPadding.Controls.Add(Me.pnlPadding)
        Me.tpPadding.Location = New System.Drawing.Point(4, 22)
        Me.tpPadding.Name = "tpPadding"
        Me.tpPadding.Size = New System.Drawing.Size(438, 217)
        Me.tpPadding.TabIndex = 3
        Me.tpPadding.Text = "余白"
        Me.tpPadding.UseVisualStyleBackColor = True
        '
        'pnlPadding
        '
        Me.pnlPadding.Controls.Add(Me.grpPadding)
        Me.pnlPadding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPadding.Location = New System.Drawing.Point(0, 0)
        Me.pnlPadding.Name = "pnlPadding"
        Me.pnlPadding.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.pnlPadding.Size = New System.Drawing.Size(438, 217)
        Me.pnlPadding.TabIndex = 0
        '
        'grpPadding
        '
        Me.grpPadding.Controls.Add(Me.lblPaddingR)
        Me.grpPadding.Controls.Add(Me.lblPadding)
        Me.grpPadding.Controls.Add(Me.lblPaddingB)
        Me.grpPadding.Controls.Add(Me.numPaddingB)
        Me.grpPadding.Controls.Add(Me.lblPaddingL)
        Me.grpPadding.Controls.Add(Me.numPaddingT)
        Me.grpPadding.Controls.Add(Me.lblPaddingT)
        Me.grpPadding.Controls.Add(Me.numPaddingL)
        Me.grpPadding.Controls.Add(Me.numPaddingR)
        Me.grpPadding.Controls.Add(Me.lblPaddingSep1)
        Me.grpPadding.Controls.Add(Me.lblPaddingSep3)
        Me.grpPadding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPadding.Location = New System.Drawing.Point(9, 6)
        Me.grpPadding.Name = "grpPadding"
        Me.grpPadding.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpPadding.Size = New System.Drawing.Size(420, 202)
        Me.grpPadding.TabIndex = 0
        Me.grpPadding.TabStop = False
        Me.grpPadding.Text = "余白"
        '
        'lblPaddingR
        '
        Me.lblPaddingR.Location = New System.Drawing.Point(196, 40)
        Me.lblPaddingR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblPaddingR.Name = "lblPaddingR"
        Me.lblPaddingR.Size = New System.Drawing.Size(27, 19)
        Me.lblPaddingR.TabIndex = 67
        Me.lblPaddingR.Text = "右"
        Me.lblPaddingR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPadding
        '
        Me.lblPadding.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPadding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPadding.Location = New System.Drawing.Point(9, 18)
        Me.lblPadding.Margin = New System.Windows.Forms.Padding(3)
        Me.lblPadding.Name = "lblPadding"
        Me.lblPadding.Size = New System.Drawing.Size(75, 41)
        Me.lblPadding.TabIndex = 62
        Me.lblPadding.Text = "余白"
        Me.lblPadding.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPaddingB
        '
        Me.lblPaddingB.Location = New System.Drawing.Point(196, 18)
        Me.lblPaddingB.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.lblPaddingB.Name = "lblPaddingB"
        Me.lblPaddingB.Size = New System.Drawing.Size(27, 19)
        Me.lblPaddingB.TabIndex = 66
        Me.lblPaddingB.Text = "下"
        Me.lblPaddingB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numPaddingB
        '
        Me.numPaddingB.Location = New System.Drawing.Point(226, 18)
        Me.numPaddingB.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numPaddingB.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numPaddingB.Name = "numPaddingB"
        Me.numPaddingB.Size = New System.Drawing.Size(50, 19)
        Me.numPaddingB.TabIndex = 1
        Me.numPaddingB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaddingL
        '
        Me.lblPaddingL.Location = New System.Drawing.Point(87, 40)
        Me.lblPaddingL.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblPaddingL.Name = "lblPaddingL"
        Me.lblPaddingL.Size = New System.Drawing.Size(27, 19)
        Me.lblPaddingL.TabIndex = 65
        Me.lblPaddingL.Text = "左"
        Me.lblPaddingL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numPaddingT
        '
        Me.numPaddingT.Location = New System.Drawing.Point(117, 18)
        Me.numPaddingT.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numPaddingT.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numPaddingT.Name = "numPaddingT"
        Me.numPaddingT.Size = New System.Drawing.Size(50, 19)
        Me.numPaddingT.TabIndex = 0
        Me.numPaddingT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaddingT
        '
        Me.lblPaddingT.Location = New System.Drawing.Point(87, 18)
        Me.lblPaddingT.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.lblPaddingT.Name = "lblPaddingT"
        Me.lblPaddingT.Size = New System.Drawing.Size(27, 19)
        Me.lblPaddingT.TabIndex = 63
        Me.lblPaddingT.Text = "上"
        Me.lblPaddingT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numPaddingL
        '
        Me.numPaddingL.Location = New System.Drawing.Point(117, 40)
        Me.numPaddingL.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numPaddingL.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numPaddingL.Name = "numPaddingL"
        Me.numPaddingL.Size = New System.Drawing.Size(50, 19)
        Me.numPaddingL.TabIndex = 2
        Me.numPaddingL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numPaddingR
        '
        Me.numPaddingR.Location = New System.Drawing.Point(226, 40)
        Me.numPaddingR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numPaddingR.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numPaddingR.Name = "numPaddingR"
        Me.numPaddingR.Size = New System.Drawing.Size(50, 19)
        Me.numPaddingR.TabIndex = 3
        Me.numPaddingR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaddingSep1
        '
        Me.lblPaddingSep1.Location = New System.Drawing.Point(173, 18)
        Me.lblPaddingSep1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblPaddingSep1.Name = "lblPaddingSep1"
        Me.lblPaddingSep1.Size = New System.Drawing.Size(20, 19)
        Me.lblPaddingSep1.TabIndex = 56
        Me.lblPaddingSep1.Text = ","
        Me.lblPaddingSep1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPaddingSep3
        '
        Me.lblPaddingSep3.Location = New System.Drawing.Point(173, 40)
        Me.lblPaddingSep3.Name = "lblPaddingSep3"
        Me.lblPaddingSep3.Size = New System.Drawing.Size(20, 19)
        Me.lblPaddingSep3.TabIndex = 57
        Me.lblPaddingSep3.Text = ","
        Me.lblPaddingSep3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'numLocationY
        '
        Me.numLocationY.Location = New System.Drawing.Point(196, 62)
        Me.numLocationY.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numLocationY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numLocationY.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.numLocationY.Name = "numLocationY"
        Me.numLocationY.Size = New System.Drawing.Size(80, 19)
        Me.numLocationY.TabIndex = 3
        Me.numLocationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numLocationX
        '
        Me.numLocationX.Location = New System.Drawing.Point(87, 62)
        Me.numLocationX.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numLocationX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numLocationX.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.numLocationX.Name = "numLocationX"
        Me.numLocationX.Size = New System.Drawing.Size(80, 19)
        Me.numLocationX.TabIndex = 2
        Me.numLocationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numSizeW
        '
        Me.numSizeW.Location = New System.Drawing.Point(87, 84)
        Me.numSizeW.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numSizeW.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numSizeW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSizeW.Name = "numSizeW"
        Me.numSizeW.Size = New System.Drawing.Size(80, 19)
        Me.numSizeW.TabIndex = 4
        Me.numSizeW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSizeW.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numSizeH
        '
        Me.numSizeH.Location = New System.Drawing.Point(196, 84)
        Me.numSizeH.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numSizeH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numSizeH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSizeH.Name = "numSizeH"
        Me.numSizeH.Size = New System.Drawing.Size(80, 19)
        Me.numSizeH.TabIndex = 5
        Me.numSizeH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSizeH.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'pnlBasic
        '
        Me.pnlBasic.Controls.Add(Me.grpBasic)
        Me.pnlBasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBasic.Location = New System.Drawing.Point(0, 0)
        Me.pnlBasic.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.pnlBasic.Name = "pnlBasic"
        Me.pnlBasic.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlBasic.Size = New System.Drawing.Size(464, 148)
        Me.pnlBasic.TabIndex = 0
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.lblItemType)
        Me.grpBasic.Controls.Add(Me.cboItemType)
        Me.grpBasic.Controls.Add(Me.lblUse)
        Me.grpBasic.Controls.Add(Me.lblLocation)
        Me.grpBasic.Controls.Add(Me.lblLocationSep)
        Me.grpBasic.Controls.Add(Me.lblSize)
        Me.grpBasic.Controls.Add(Me.lblName)
        Me.grpBasic.Controls.Add(Me.lblSizeSep)
        Me.grpBasic.Controls.Add(Me.numSizeH)
        Me.grpBasic.Controls.Add(Me.txtName)
        Me.grpBasic.Controls.Add(Me.numSizeW)
        Me.grpBasic.Controls.Add(Me.chkUse)
        Me.grpBasic.Controls.Add(Me.numLocationX)
        Me.grpBasic.Controls.Add(Me.numLocationY)
        Me.grpBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpBasic.Location = New System.Drawing.Point(9, 6)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpBasic.Size = New System.Drawing.Size(446, 139)
        Me.grpBasic.TabIndex = 0
        Me.grpBasic.TabStop = False
        Me.grpBasic.Text = "基本情報"
        '
        'pnlTabTable
        '
        Me.pnlTabTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTabTable.Controls.Add(Me.tc)
        Me.pnlTabTable.Location = New System.Drawing.Point(0, 148)
        Me.pnlTabTable.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlTabTable.Name = "pnlTabTable"
        Me.pnlTabTable.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlTabTable.Size = New System.Drawing.Size(464, 252)
        Me.pnlTabTable.TabIndex = 1
        '
        'frmViewItemEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 441)
        Me.Controls.Add(Me.pnlTabTable)
        Me.Controls.Add(Me.pnlBasic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 445)
        Me.Name = "frmViewItemEdit"
        Me.ShowInTaskbar = False
        Me.Text = "ビュー項目設定"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlBasic, 0)
        Me.Controls.SetChildIndex(Me.pnlTabTable, 0)
        Me.grpText.ResumeLayout(False)
        Me.tc.ResumeLayout(False)
        Me.tpType.ResumeLayout(False)
        Me.pnlType.ResumeLayout(False)
        Me.grpTextFile.ResumeLayout(False)
        Me.grpImageFile.ResumeLayout(False)
        Me.tpCondition.ResumeLayout(False)
        Me.pnlCondition.ResumeLayout(False)
        Me.grpCondition.ResumeLayout(False)
        Me.grpCondition.PerformLayout()
        Me.tpColor.ResumeLayout(False)
        Me.pnlColor.ResumeLayout(False)
        Me.grpColor.ResumeLayout(False)
        Me.tpPadding.ResumeLayout(False)
        Me.pnlPadding.ResumeLayout(False)
        Me.grpPadding.ResumeLayout(False)
        CType(Me.numPaddingB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPaddingT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPaddingL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPaddingR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLocationY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLocationX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSizeW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSizeH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBasic.ResumeLayout(False)
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.pnlTabTable.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblLocationSep As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblSizeSep As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents lblUse As System.Windows.Forms.Label
    Friend WithEvents lblCondition As System.Windows.Forms.Label
    Friend WithEvents cboConditionType As System.Windows.Forms.ComboBox
    Friend WithEvents lblConditionSep1 As System.Windows.Forms.Label
    Friend WithEvents btnBorderColorClear As ButtonEx
    Friend WithEvents lblBorderColor As System.Windows.Forms.Label
    Friend WithEvents btnBackColorClear As ButtonEx
    Friend WithEvents lblBackColor As System.Windows.Forms.Label
    Friend WithEvents cboItemType As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemType As System.Windows.Forms.Label
    Friend WithEvents grpText As System.Windows.Forms.GroupBox
    Friend WithEvents lblTextText As System.Windows.Forms.Label
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpType As System.Windows.Forms.TabPage
    Friend WithEvents tpCondition As System.Windows.Forms.TabPage
    Friend WithEvents tpColor As System.Windows.Forms.TabPage
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
    Friend WithEvents numLocationY As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLocationX As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSizeW As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSizeH As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboTextText As System.Windows.Forms.ComboBox
    Friend WithEvents cboCondition2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCondition1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkUseCondition As System.Windows.Forms.CheckBox
    Friend WithEvents grpImageFile As System.Windows.Forms.GroupBox
    Friend WithEvents cboImageFileFileName As System.Windows.Forms.ComboBox
    Friend WithEvents cboImageFileLayout As System.Windows.Forms.ComboBox
    Friend WithEvents lblImageFileLayout As System.Windows.Forms.Label
    Friend WithEvents lblImageFileFileName As System.Windows.Forms.Label
    Friend WithEvents lblConditionSep2 As System.Windows.Forms.Label
    Friend WithEvents pnlBasic As System.Windows.Forms.Panel
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents pnlTabTable As System.Windows.Forms.Panel
    Friend WithEvents pnlType As System.Windows.Forms.Panel
    Friend WithEvents pnlCondition As System.Windows.Forms.Panel
    Friend WithEvents grpCondition As System.Windows.Forms.GroupBox
    Friend WithEvents pnlColor As System.Windows.Forms.Panel
    Friend WithEvents grpColor As System.Windows.Forms.GroupBox
    Friend WithEvents cbBackColor As ColorBoxControl
    Friend WithEvents cbBorderColor As ColorBoxControl
    Friend WithEvents lblPadding As System.Windows.Forms.Label
    Friend WithEvents lblPaddingSep1 As System.Windows.Forms.Label
    Friend WithEvents lblPaddingSep3 As System.Windows.Forms.Label
    Friend WithEvents numPaddingR As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPaddingL As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPaddingT As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPaddingB As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPaddingL As System.Windows.Forms.Label
    Friend WithEvents lblPaddingT As System.Windows.Forms.Label
    Friend WithEvents lblPaddingR As System.Windows.Forms.Label
    Friend WithEvents lblPaddingB As System.Windows.Forms.Label
    Friend WithEvents lblImageFileFolderPath As System.Windows.Forms.Label
    Friend WithEvents tpPadding As System.Windows.Forms.TabPage
    Friend WithEvents pnlPadding As System.Windows.Forms.Panel
    Friend WithEvents grpPadding As System.Windows.Forms.GroupBox
    Friend WithEvents btnImageFileFileName As ButtonEx
    Friend WithEvents btnTextText As ButtonEx
    Friend WithEvents ucImageFileFolderPath As FolderPathControl
    Friend WithEvents grpTextFile As System.Windows.Forms.GroupBox
    Friend WithEvents btnTextFileFileName As ButtonEx
    Friend WithEvents lblTextFileFolderPath As System.Windows.Forms.Label
    Friend WithEvents cboTextFileFileName As System.Windows.Forms.ComboBox
    Friend WithEvents lblTextFileFileName As System.Windows.Forms.Label
    Friend WithEvents ucTextFileFolderPath As FolderPathControl
    Friend WithEvents ucTextFileTextSet As ViewItemTextControl
    Friend WithEvents ucTextTextSet As ViewItemTextControl
End Class
