<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits frmBase

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.pnlTable = New System.Windows.Forms.Panel
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpCommon = New System.Windows.Forms.TabPage
        Me.pnlMainForm = New System.Windows.Forms.Panel
        Me.grpMainForm = New System.Windows.Forms.GroupBox
        Me.btnMainFormFont = New ButtonEx
        Me.numMainFormFontSize = New System.Windows.Forms.NumericUpDown
        Me.cboMainFormFontName = New System.Windows.Forms.ComboBox
        Me.lblMainFormFontSize = New System.Windows.Forms.Label
        Me.lblMainFormFontName = New System.Windows.Forms.Label
        Me.btnMainFormTitle = New ButtonEx
        Me.lblMainFormTitle = New System.Windows.Forms.Label
        Me.txtMainFormTitle = New System.Windows.Forms.TextBox
        Me.pnlAppEnd = New System.Windows.Forms.Panel
        Me.grpAppEnd = New System.Windows.Forms.GroupBox
        Me.chkAEShowExitMessage = New System.Windows.Forms.CheckBox
        Me.lblAEShowExitMessage = New System.Windows.Forms.Label
        Me.pnlAppStart = New System.Windows.Forms.Panel
        Me.grpAppStart = New System.Windows.Forms.GroupBox
        Me.btnASEventFilePathClear = New ButtonEx
        Me.btnASEventFilePath = New ButtonEx
        Me.lblASEventFilePath = New System.Windows.Forms.Label
        Me.chkASReadLastFile = New System.Windows.Forms.CheckBox
        Me.txtASEventFilePath = New System.Windows.Forms.TextBox
        Me.lblASReadLastFile = New System.Windows.Forms.Label
        Me.tpFile = New System.Windows.Forms.TabPage
        Me.pnlTextListFile = New System.Windows.Forms.Panel
        Me.grpTextFile = New System.Windows.Forms.GroupBox
        Me.cboTextListFileEncoding = New System.Windows.Forms.ComboBox
        Me.lblTextFileEncoding = New System.Windows.Forms.Label
        Me.pnlPlayerListFile = New System.Windows.Forms.Panel
        Me.grpPlayerListFile = New System.Windows.Forms.GroupBox
        Me.cboPlayerListFileEncoding = New System.Windows.Forms.ComboBox
        Me.chkPlayerListFileHeaderFlag = New System.Windows.Forms.CheckBox
        Me.lblPlayerListFileHeaderFlag = New System.Windows.Forms.Label
        Me.lblPlayerListFileEncoding = New System.Windows.Forms.Label
        Me.pnlEventDataFile = New System.Windows.Forms.Panel
        Me.grpEventDataFile = New System.Windows.Forms.GroupBox
        Me.btnRecentFileClear = New ButtonEx
        Me.numRecentFileCount = New System.Windows.Forms.NumericUpDown
        Me.lblRecentFileCount = New System.Windows.Forms.Label
        Me.tpNetwork = New System.Windows.Forms.TabPage
        Me.pnlClient = New System.Windows.Forms.Panel
        Me.grpClient = New System.Windows.Forms.GroupBox
        Me.chkNetworkClientFlag = New System.Windows.Forms.CheckBox
        Me.lblNetworkClientFlag = New System.Windows.Forms.Label
        Me.lblNetworkClientHost = New System.Windows.Forms.Label
        Me.txtNetworkClientHost = New System.Windows.Forms.TextBox
        Me.txtNetworkClientPort = New System.Windows.Forms.TextBox
        Me.lblNetworkClientPort = New System.Windows.Forms.Label
        Me.pnlServer = New System.Windows.Forms.Panel
        Me.grpServer = New System.Windows.Forms.GroupBox
        Me.chkNetworkServerFlag = New System.Windows.Forms.CheckBox
        Me.lblNetworkServerFlag = New System.Windows.Forms.Label
        Me.lblNetworkServerHost = New System.Windows.Forms.Label
        Me.txtNetworkServerHost = New System.Windows.Forms.TextBox
        Me.txtNetworkServerPort = New System.Windows.Forms.TextBox
        Me.lblNetworkServerPort = New System.Windows.Forms.Label
        Me.tpLog = New System.Windows.Forms.TabPage
        Me.pnlLog = New System.Windows.Forms.Panel
        Me.grpLog = New System.Windows.Forms.GroupBox
        Me.chkLogFileFlag = New System.Windows.Forms.CheckBox
        Me.chkLogUseValueLog = New System.Windows.Forms.CheckBox
        Me.chkLogUseNetworkLog = New System.Windows.Forms.CheckBox
        Me.chkLogUseOperationLog = New System.Windows.Forms.CheckBox
        Me.lblLogFile = New System.Windows.Forms.Label
        Me.chkLogUseFileLog = New System.Windows.Forms.CheckBox
        Me.lblLogUse = New System.Windows.Forms.Label
        Me.tpSafety = New System.Windows.Forms.TabPage
        Me.pnlOutput = New System.Windows.Forms.Panel
        Me.grpOutput = New System.Windows.Forms.GroupBox
        Me.chkOutputAnyExtension = New System.Windows.Forms.CheckBox
        Me.lblOutputAnyExtension = New System.Windows.Forms.Label
        Me.chkOutputFlag = New System.Windows.Forms.CheckBox
        Me.lblOutputFlag = New System.Windows.Forms.Label
        Me.pnlHotKey = New System.Windows.Forms.Panel
        Me.grpHotkey = New System.Windows.Forms.GroupBox
        Me.chkHotKeyFlag = New System.Windows.Forms.CheckBox
        Me.lblHotKeyFlag = New System.Windows.Forms.Label
        Me.tpOthers = New System.Windows.Forms.TabPage
        Me.pnlMenu = New System.Windows.Forms.Panel
        Me.grpMenu = New System.Windows.Forms.GroupBox
        Me.chkMenuItemOpenFolder = New System.Windows.Forms.CheckBox
        Me.lblMenuItemOpenFolder = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.grpView = New System.Windows.Forms.GroupBox
        Me.lblViewLoopLimit = New System.Windows.Forms.Label
        Me.numViewLoopLimit = New System.Windows.Forms.NumericUpDown
        Me.lblViewLoopLimit1 = New System.Windows.Forms.Label
        Me.pnlTable.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.tpCommon.SuspendLayout()
        Me.pnlMainForm.SuspendLayout()
        Me.grpMainForm.SuspendLayout()
        CType(Me.numMainFormFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAppEnd.SuspendLayout()
        Me.grpAppEnd.SuspendLayout()
        Me.pnlAppStart.SuspendLayout()
        Me.grpAppStart.SuspendLayout()
        Me.tpFile.SuspendLayout()
        Me.pnlTextListFile.SuspendLayout()
        Me.grpTextFile.SuspendLayout()
        Me.pnlPlayerListFile.SuspendLayout()
        Me.grpPlayerListFile.SuspendLayout()
        Me.pnlEventDataFile.SuspendLayout()
        Me.grpEventDataFile.SuspendLayout()
        CType(Me.numRecentFileCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNetwork.SuspendLayout()
        Me.pnlClient.SuspendLayout()
        Me.grpClient.SuspendLayout()
        Me.pnlServer.SuspendLayout()
        Me.grpServer.SuspendLayout()
        Me.tpLog.SuspendLayout()
        Me.pnlLog.SuspendLayout()
        Me.grpLog.SuspendLayout()
        Me.tpSafety.SuspendLayout()
        Me.pnlOutput.SuspendLayout()
        Me.grpOutput.SuspendLayout()
        Me.pnlHotKey.SuspendLayout()
        Me.grpHotkey.SuspendLayout()
        Me.tpOthers.SuspendLayout()
        Me.pnlMenu.SuspendLayout()
        Me.grpMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpView.SuspendLayout()
        CType(Me.numViewLoopLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(377, 406)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(299, 406)
        Me.btnOK.TabIndex = 1
        '
        'pnlTable
        '
        Me.pnlTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTable.Controls.Add(Me.tc)
        Me.pnlTable.Location = New System.Drawing.Point(0, 0)
        Me.pnlTable.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTable.Name = "pnlTable"
        Me.pnlTable.Padding = New System.Windows.Forms.Padding(9, 9, 9, 3)
        Me.pnlTable.Size = New System.Drawing.Size(465, 403)
        Me.pnlTable.TabIndex = 0
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpCommon)
        Me.tc.Controls.Add(Me.tpFile)
        Me.tc.Controls.Add(Me.tpNetwork)
        Me.tc.Controls.Add(Me.tpLog)
        Me.tc.Controls.Add(Me.tpSafety)
        Me.tc.Controls.Add(Me.tpOthers)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Location = New System.Drawing.Point(9, 9)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(447, 391)
        Me.tc.TabIndex = 25
        '
        'tpCommon
        '
        Me.tpCommon.Controls.Add(Me.pnlMainForm)
        Me.tpCommon.Controls.Add(Me.pnlAppEnd)
        Me.tpCommon.Controls.Add(Me.pnlAppStart)
        Me.tpCommon.Location = New System.Drawing.Point(4, 22)
        Me.tpCommon.Name = "tpCommon"
        Me.tpCommon.Size = New System.Drawing.Size(439, 365)
        Me.tpCommon.TabIndex = 0
        Me.tpCommon.Text = "一般"
        Me.tpCommon.UseVisualStyleBackColor = True
        '
        'pnlMainForm
        '
        Me.pnlMainForm.Controls.Add(Me.grpMainForm)
        Me.pnlMainForm.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMainForm.Location = New System.Drawing.Point(0, 137)
        Me.pnlMainForm.Name = "pnlMainForm"
        Me.pnlMainForm.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlMainForm.Size = New System.Drawing.Size(439, 105)
        Me.pnlMainForm.TabIndex = 2
        '
        'grpMainForm
        '
        Me.grpMainForm.Controls.Add(Me.btnMainFormFont)
        Me.grpMainForm.Controls.Add(Me.numMainFormFontSize)
        Me.grpMainForm.Controls.Add(Me.cboMainFormFontName)
        Me.grpMainForm.Controls.Add(Me.lblMainFormFontSize)
        Me.grpMainForm.Controls.Add(Me.lblMainFormFontName)
        Me.grpMainForm.Controls.Add(Me.btnMainFormTitle)
        Me.grpMainForm.Controls.Add(Me.lblMainFormTitle)
        Me.grpMainForm.Controls.Add(Me.txtMainFormTitle)
        Me.grpMainForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpMainForm.Location = New System.Drawing.Point(9, 6)
        Me.grpMainForm.Name = "grpMainForm"
        Me.grpMainForm.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpMainForm.Size = New System.Drawing.Size(421, 96)
        Me.grpMainForm.TabIndex = 2
        Me.grpMainForm.TabStop = False
        Me.grpMainForm.Text = "メイン画面"
        '
        'btnMainFormFont
        '
        Me.btnMainFormFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMainFormFont.Location = New System.Drawing.Point(352, 41)
        Me.btnMainFormFont.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnMainFormFont.Name = "btnMainFormFont"
        Me.btnMainFormFont.Size = New System.Drawing.Size(60, 45)
        Me.btnMainFormFont.TabIndex = 4
        Me.btnMainFormFont.TabStop = False
        Me.btnMainFormFont.Text = "初期値"
        Me.btnMainFormFont.UseVisualStyleBackColor = True
        '
        'numMainFormFontSize
        '
        Me.numMainFormFontSize.Location = New System.Drawing.Point(87, 66)
        Me.numMainFormFontSize.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numMainFormFontSize.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numMainFormFontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMainFormFontSize.Name = "numMainFormFontSize"
        Me.numMainFormFontSize.Size = New System.Drawing.Size(60, 19)
        Me.numMainFormFontSize.TabIndex = 3
        Me.numMainFormFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numMainFormFontSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboMainFormFontName
        '
        Me.cboMainFormFontName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMainFormFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMainFormFontName.FormattingEnabled = True
        Me.cboMainFormFontName.Location = New System.Drawing.Point(87, 43)
        Me.cboMainFormFontName.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboMainFormFontName.Name = "cboMainFormFontName"
        Me.cboMainFormFontName.Size = New System.Drawing.Size(262, 20)
        Me.cboMainFormFontName.TabIndex = 2
        '
        'lblMainFormFontSize
        '
        Me.lblMainFormFontSize.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMainFormFontSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMainFormFontSize.Location = New System.Drawing.Point(9, 66)
        Me.lblMainFormFontSize.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblMainFormFontSize.Name = "lblMainFormFontSize"
        Me.lblMainFormFontSize.Size = New System.Drawing.Size(75, 19)
        Me.lblMainFormFontSize.TabIndex = 63
        Me.lblMainFormFontSize.Text = "フォントサイズ"
        Me.lblMainFormFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMainFormFontName
        '
        Me.lblMainFormFontName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMainFormFontName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMainFormFontName.Location = New System.Drawing.Point(9, 43)
        Me.lblMainFormFontName.Margin = New System.Windows.Forms.Padding(3)
        Me.lblMainFormFontName.Name = "lblMainFormFontName"
        Me.lblMainFormFontName.Size = New System.Drawing.Size(75, 20)
        Me.lblMainFormFontName.TabIndex = 62
        Me.lblMainFormFontName.Text = "フォント名"
        Me.lblMainFormFontName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMainFormTitle
        '
        Me.btnMainFormTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMainFormTitle.Location = New System.Drawing.Point(352, 16)
        Me.btnMainFormTitle.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnMainFormTitle.Name = "btnMainFormTitle"
        Me.btnMainFormTitle.Size = New System.Drawing.Size(60, 23)
        Me.btnMainFormTitle.TabIndex = 1
        Me.btnMainFormTitle.TabStop = False
        Me.btnMainFormTitle.Text = "初期値"
        Me.btnMainFormTitle.UseVisualStyleBackColor = True
        '
        'lblMainFormTitle
        '
        Me.lblMainFormTitle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMainFormTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMainFormTitle.Location = New System.Drawing.Point(9, 18)
        Me.lblMainFormTitle.Margin = New System.Windows.Forms.Padding(3)
        Me.lblMainFormTitle.Name = "lblMainFormTitle"
        Me.lblMainFormTitle.Size = New System.Drawing.Size(75, 19)
        Me.lblMainFormTitle.TabIndex = 22
        Me.lblMainFormTitle.Text = "タイトル"
        Me.lblMainFormTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMainFormTitle
        '
        Me.txtMainFormTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMainFormTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtMainFormTitle.Location = New System.Drawing.Point(87, 18)
        Me.txtMainFormTitle.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtMainFormTitle.Name = "txtMainFormTitle"
        Me.txtMainFormTitle.Size = New System.Drawing.Size(262, 19)
        Me.txtMainFormTitle.TabIndex = 0
        '
        'pnlAppEnd
        '
        Me.pnlAppEnd.Controls.Add(Me.grpAppEnd)
        Me.pnlAppEnd.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAppEnd.Location = New System.Drawing.Point(0, 80)
        Me.pnlAppEnd.Name = "pnlAppEnd"
        Me.pnlAppEnd.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlAppEnd.Size = New System.Drawing.Size(439, 57)
        Me.pnlAppEnd.TabIndex = 1
        '
        'grpAppEnd
        '
        Me.grpAppEnd.Controls.Add(Me.chkAEShowExitMessage)
        Me.grpAppEnd.Controls.Add(Me.lblAEShowExitMessage)
        Me.grpAppEnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpAppEnd.Location = New System.Drawing.Point(9, 6)
        Me.grpAppEnd.Name = "grpAppEnd"
        Me.grpAppEnd.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpAppEnd.Size = New System.Drawing.Size(421, 48)
        Me.grpAppEnd.TabIndex = 1
        Me.grpAppEnd.TabStop = False
        Me.grpAppEnd.Text = "終了時"
        '
        'chkAEShowExitMessage
        '
        Me.chkAEShowExitMessage.AutoSize = True
        Me.chkAEShowExitMessage.Checked = True
        Me.chkAEShowExitMessage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAEShowExitMessage.Location = New System.Drawing.Point(90, 20)
        Me.chkAEShowExitMessage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkAEShowExitMessage.Name = "chkAEShowExitMessage"
        Me.chkAEShowExitMessage.Size = New System.Drawing.Size(169, 16)
        Me.chkAEShowExitMessage.TabIndex = 0
        Me.chkAEShowExitMessage.Text = "終了確認メッセージを表示する"
        Me.chkAEShowExitMessage.UseVisualStyleBackColor = True
        '
        'lblAEShowExitMessage
        '
        Me.lblAEShowExitMessage.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblAEShowExitMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAEShowExitMessage.Location = New System.Drawing.Point(9, 18)
        Me.lblAEShowExitMessage.Margin = New System.Windows.Forms.Padding(3)
        Me.lblAEShowExitMessage.Name = "lblAEShowExitMessage"
        Me.lblAEShowExitMessage.Size = New System.Drawing.Size(75, 20)
        Me.lblAEShowExitMessage.TabIndex = 22
        Me.lblAEShowExitMessage.Text = "終了確認"
        Me.lblAEShowExitMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAppStart
        '
        Me.pnlAppStart.Controls.Add(Me.grpAppStart)
        Me.pnlAppStart.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAppStart.Location = New System.Drawing.Point(0, 0)
        Me.pnlAppStart.Name = "pnlAppStart"
        Me.pnlAppStart.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlAppStart.Size = New System.Drawing.Size(439, 80)
        Me.pnlAppStart.TabIndex = 0
        '
        'grpAppStart
        '
        Me.grpAppStart.Controls.Add(Me.btnASEventFilePathClear)
        Me.grpAppStart.Controls.Add(Me.btnASEventFilePath)
        Me.grpAppStart.Controls.Add(Me.lblASEventFilePath)
        Me.grpAppStart.Controls.Add(Me.chkASReadLastFile)
        Me.grpAppStart.Controls.Add(Me.txtASEventFilePath)
        Me.grpAppStart.Controls.Add(Me.lblASReadLastFile)
        Me.grpAppStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpAppStart.Location = New System.Drawing.Point(9, 6)
        Me.grpAppStart.Name = "grpAppStart"
        Me.grpAppStart.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpAppStart.Size = New System.Drawing.Size(421, 71)
        Me.grpAppStart.TabIndex = 0
        Me.grpAppStart.TabStop = False
        Me.grpAppStart.Text = "起動時"
        '
        'btnASEventFilePathClear
        '
        Me.btnASEventFilePathClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnASEventFilePathClear.Location = New System.Drawing.Point(352, 39)
        Me.btnASEventFilePathClear.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnASEventFilePathClear.Name = "btnASEventFilePathClear"
        Me.btnASEventFilePathClear.Size = New System.Drawing.Size(60, 23)
        Me.btnASEventFilePathClear.TabIndex = 3
        Me.btnASEventFilePathClear.TabStop = False
        Me.btnASEventFilePathClear.Text = "クリア"
        Me.btnASEventFilePathClear.UseVisualStyleBackColor = True
        '
        'btnASEventFilePath
        '
        Me.btnASEventFilePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnASEventFilePath.Location = New System.Drawing.Point(289, 39)
        Me.btnASEventFilePath.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnASEventFilePath.Name = "btnASEventFilePath"
        Me.btnASEventFilePath.Size = New System.Drawing.Size(60, 23)
        Me.btnASEventFilePath.TabIndex = 2
        Me.btnASEventFilePath.TabStop = False
        Me.btnASEventFilePath.Text = "参照..."
        Me.btnASEventFilePath.UseVisualStyleBackColor = True
        '
        'lblASEventFilePath
        '
        Me.lblASEventFilePath.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblASEventFilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblASEventFilePath.Location = New System.Drawing.Point(9, 41)
        Me.lblASEventFilePath.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblASEventFilePath.Name = "lblASEventFilePath"
        Me.lblASEventFilePath.Size = New System.Drawing.Size(75, 19)
        Me.lblASEventFilePath.TabIndex = 26
        Me.lblASEventFilePath.Text = "読込ファイル"
        Me.lblASEventFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkASReadLastFile
        '
        Me.chkASReadLastFile.AutoSize = True
        Me.chkASReadLastFile.Checked = True
        Me.chkASReadLastFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkASReadLastFile.Location = New System.Drawing.Point(90, 20)
        Me.chkASReadLastFile.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkASReadLastFile.Name = "chkASReadLastFile"
        Me.chkASReadLastFile.Size = New System.Drawing.Size(242, 16)
        Me.chkASReadLastFile.TabIndex = 0
        Me.chkASReadLastFile.Text = "前回使用したイベントデータファイルを読み込む"
        Me.chkASReadLastFile.UseVisualStyleBackColor = True
        '
        'txtASEventFilePath
        '
        Me.txtASEventFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtASEventFilePath.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtASEventFilePath.Location = New System.Drawing.Point(87, 41)
        Me.txtASEventFilePath.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtASEventFilePath.Name = "txtASEventFilePath"
        Me.txtASEventFilePath.ReadOnly = True
        Me.txtASEventFilePath.Size = New System.Drawing.Size(199, 19)
        Me.txtASEventFilePath.TabIndex = 1
        '
        'lblASReadLastFile
        '
        Me.lblASReadLastFile.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblASReadLastFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblASReadLastFile.Location = New System.Drawing.Point(9, 18)
        Me.lblASReadLastFile.Margin = New System.Windows.Forms.Padding(3)
        Me.lblASReadLastFile.Name = "lblASReadLastFile"
        Me.lblASReadLastFile.Size = New System.Drawing.Size(75, 20)
        Me.lblASReadLastFile.TabIndex = 24
        Me.lblASReadLastFile.Text = "イベントデータ"
        Me.lblASReadLastFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpFile
        '
        Me.tpFile.Controls.Add(Me.pnlTextListFile)
        Me.tpFile.Controls.Add(Me.pnlPlayerListFile)
        Me.tpFile.Controls.Add(Me.pnlEventDataFile)
        Me.tpFile.Location = New System.Drawing.Point(4, 22)
        Me.tpFile.Name = "tpFile"
        Me.tpFile.Size = New System.Drawing.Size(439, 365)
        Me.tpFile.TabIndex = 5
        Me.tpFile.Text = "ファイル"
        Me.tpFile.UseVisualStyleBackColor = True
        '
        'pnlTextListFile
        '
        Me.pnlTextListFile.Controls.Add(Me.grpTextFile)
        Me.pnlTextListFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTextListFile.Location = New System.Drawing.Point(0, 136)
        Me.pnlTextListFile.Name = "pnlTextListFile"
        Me.pnlTextListFile.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlTextListFile.Size = New System.Drawing.Size(439, 57)
        Me.pnlTextListFile.TabIndex = 2
        '
        'grpTextFile
        '
        Me.grpTextFile.Controls.Add(Me.cboTextListFileEncoding)
        Me.grpTextFile.Controls.Add(Me.lblTextFileEncoding)
        Me.grpTextFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpTextFile.Location = New System.Drawing.Point(9, 6)
        Me.grpTextFile.Name = "grpTextFile"
        Me.grpTextFile.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpTextFile.Size = New System.Drawing.Size(421, 48)
        Me.grpTextFile.TabIndex = 2
        Me.grpTextFile.TabStop = False
        Me.grpTextFile.Text = "テキストファイル（.txt）"
        '
        'cboTextListFileEncoding
        '
        Me.cboTextListFileEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextListFileEncoding.FormattingEnabled = True
        Me.cboTextListFileEncoding.Items.AddRange(New Object() {"Shift_JIS", "UTF-8"})
        Me.cboTextListFileEncoding.Location = New System.Drawing.Point(87, 18)
        Me.cboTextListFileEncoding.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboTextListFileEncoding.Name = "cboTextListFileEncoding"
        Me.cboTextListFileEncoding.Size = New System.Drawing.Size(120, 20)
        Me.cboTextListFileEncoding.TabIndex = 0
        '
        'lblTextFileEncoding
        '
        Me.lblTextFileEncoding.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextFileEncoding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextFileEncoding.Location = New System.Drawing.Point(9, 18)
        Me.lblTextFileEncoding.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTextFileEncoding.Name = "lblTextFileEncoding"
        Me.lblTextFileEncoding.Size = New System.Drawing.Size(75, 20)
        Me.lblTextFileEncoding.TabIndex = 22
        Me.lblTextFileEncoding.Text = "文字コード"
        Me.lblTextFileEncoding.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPlayerListFile
        '
        Me.pnlPlayerListFile.Controls.Add(Me.grpPlayerListFile)
        Me.pnlPlayerListFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPlayerListFile.Location = New System.Drawing.Point(0, 57)
        Me.pnlPlayerListFile.Name = "pnlPlayerListFile"
        Me.pnlPlayerListFile.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlPlayerListFile.Size = New System.Drawing.Size(439, 79)
        Me.pnlPlayerListFile.TabIndex = 1
        '
        'grpPlayerListFile
        '
        Me.grpPlayerListFile.Controls.Add(Me.cboPlayerListFileEncoding)
        Me.grpPlayerListFile.Controls.Add(Me.chkPlayerListFileHeaderFlag)
        Me.grpPlayerListFile.Controls.Add(Me.lblPlayerListFileHeaderFlag)
        Me.grpPlayerListFile.Controls.Add(Me.lblPlayerListFileEncoding)
        Me.grpPlayerListFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPlayerListFile.Location = New System.Drawing.Point(9, 6)
        Me.grpPlayerListFile.Name = "grpPlayerListFile"
        Me.grpPlayerListFile.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpPlayerListFile.Size = New System.Drawing.Size(421, 70)
        Me.grpPlayerListFile.TabIndex = 1
        Me.grpPlayerListFile.TabStop = False
        Me.grpPlayerListFile.Text = "プレイヤーリストファイル（.csv）"
        '
        'cboPlayerListFileEncoding
        '
        Me.cboPlayerListFileEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlayerListFileEncoding.FormattingEnabled = True
        Me.cboPlayerListFileEncoding.Items.AddRange(New Object() {"Shift_JIS", "UTF-8"})
        Me.cboPlayerListFileEncoding.Location = New System.Drawing.Point(87, 18)
        Me.cboPlayerListFileEncoding.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboPlayerListFileEncoding.Name = "cboPlayerListFileEncoding"
        Me.cboPlayerListFileEncoding.Size = New System.Drawing.Size(120, 20)
        Me.cboPlayerListFileEncoding.TabIndex = 0
        '
        'chkPlayerListFileHeaderFlag
        '
        Me.chkPlayerListFileHeaderFlag.AutoSize = True
        Me.chkPlayerListFileHeaderFlag.Checked = True
        Me.chkPlayerListFileHeaderFlag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayerListFileHeaderFlag.Location = New System.Drawing.Point(90, 43)
        Me.chkPlayerListFileHeaderFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkPlayerListFileHeaderFlag.Name = "chkPlayerListFileHeaderFlag"
        Me.chkPlayerListFileHeaderFlag.Size = New System.Drawing.Size(193, 16)
        Me.chkPlayerListFileHeaderFlag.TabIndex = 1
        Me.chkPlayerListFileHeaderFlag.Text = "保存時は最初にヘッダ行を出力する"
        Me.chkPlayerListFileHeaderFlag.UseVisualStyleBackColor = True
        '
        'lblPlayerListFileHeaderFlag
        '
        Me.lblPlayerListFileHeaderFlag.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPlayerListFileHeaderFlag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlayerListFileHeaderFlag.Location = New System.Drawing.Point(9, 41)
        Me.lblPlayerListFileHeaderFlag.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblPlayerListFileHeaderFlag.Name = "lblPlayerListFileHeaderFlag"
        Me.lblPlayerListFileHeaderFlag.Size = New System.Drawing.Size(75, 20)
        Me.lblPlayerListFileHeaderFlag.TabIndex = 62
        Me.lblPlayerListFileHeaderFlag.Text = "ヘッダ行"
        Me.lblPlayerListFileHeaderFlag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlayerListFileEncoding
        '
        Me.lblPlayerListFileEncoding.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPlayerListFileEncoding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlayerListFileEncoding.Location = New System.Drawing.Point(9, 18)
        Me.lblPlayerListFileEncoding.Margin = New System.Windows.Forms.Padding(3)
        Me.lblPlayerListFileEncoding.Name = "lblPlayerListFileEncoding"
        Me.lblPlayerListFileEncoding.Size = New System.Drawing.Size(75, 20)
        Me.lblPlayerListFileEncoding.TabIndex = 22
        Me.lblPlayerListFileEncoding.Text = "文字コード"
        Me.lblPlayerListFileEncoding.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlEventDataFile
        '
        Me.pnlEventDataFile.Controls.Add(Me.grpEventDataFile)
        Me.pnlEventDataFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEventDataFile.Location = New System.Drawing.Point(0, 0)
        Me.pnlEventDataFile.Name = "pnlEventDataFile"
        Me.pnlEventDataFile.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlEventDataFile.Size = New System.Drawing.Size(439, 57)
        Me.pnlEventDataFile.TabIndex = 0
        '
        'grpEventDataFile
        '
        Me.grpEventDataFile.Controls.Add(Me.btnRecentFileClear)
        Me.grpEventDataFile.Controls.Add(Me.numRecentFileCount)
        Me.grpEventDataFile.Controls.Add(Me.lblRecentFileCount)
        Me.grpEventDataFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpEventDataFile.Location = New System.Drawing.Point(9, 6)
        Me.grpEventDataFile.Name = "grpEventDataFile"
        Me.grpEventDataFile.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpEventDataFile.Size = New System.Drawing.Size(421, 48)
        Me.grpEventDataFile.TabIndex = 0
        Me.grpEventDataFile.TabStop = False
        Me.grpEventDataFile.Text = "イベントデータファイル（.xml）"
        '
        'btnRecentFileClear
        '
        Me.btnRecentFileClear.Location = New System.Drawing.Point(150, 16)
        Me.btnRecentFileClear.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnRecentFileClear.Name = "btnRecentFileClear"
        Me.btnRecentFileClear.Size = New System.Drawing.Size(160, 23)
        Me.btnRecentFileClear.TabIndex = 1
        Me.btnRecentFileClear.TabStop = False
        Me.btnRecentFileClear.Text = "最近使ったファイルのクリア..."
        Me.btnRecentFileClear.UseVisualStyleBackColor = True
        '
        'numRecentFileCount
        '
        Me.numRecentFileCount.Location = New System.Drawing.Point(87, 18)
        Me.numRecentFileCount.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numRecentFileCount.Name = "numRecentFileCount"
        Me.numRecentFileCount.Size = New System.Drawing.Size(60, 19)
        Me.numRecentFileCount.TabIndex = 0
        Me.numRecentFileCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRecentFileCount.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'lblRecentFileCount
        '
        Me.lblRecentFileCount.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblRecentFileCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRecentFileCount.Location = New System.Drawing.Point(9, 18)
        Me.lblRecentFileCount.Margin = New System.Windows.Forms.Padding(3)
        Me.lblRecentFileCount.Name = "lblRecentFileCount"
        Me.lblRecentFileCount.Size = New System.Drawing.Size(75, 19)
        Me.lblRecentFileCount.TabIndex = 22
        Me.lblRecentFileCount.Text = "履歴表示数"
        Me.lblRecentFileCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpNetwork
        '
        Me.tpNetwork.Controls.Add(Me.pnlClient)
        Me.tpNetwork.Controls.Add(Me.pnlServer)
        Me.tpNetwork.Location = New System.Drawing.Point(4, 22)
        Me.tpNetwork.Name = "tpNetwork"
        Me.tpNetwork.Size = New System.Drawing.Size(439, 365)
        Me.tpNetwork.TabIndex = 2
        Me.tpNetwork.Text = "通信"
        Me.tpNetwork.UseVisualStyleBackColor = True
        '
        'pnlClient
        '
        Me.pnlClient.Controls.Add(Me.grpClient)
        Me.pnlClient.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlClient.Location = New System.Drawing.Point(0, 101)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlClient.Size = New System.Drawing.Size(439, 101)
        Me.pnlClient.TabIndex = 1
        '
        'grpClient
        '
        Me.grpClient.Controls.Add(Me.chkNetworkClientFlag)
        Me.grpClient.Controls.Add(Me.lblNetworkClientFlag)
        Me.grpClient.Controls.Add(Me.lblNetworkClientHost)
        Me.grpClient.Controls.Add(Me.txtNetworkClientHost)
        Me.grpClient.Controls.Add(Me.txtNetworkClientPort)
        Me.grpClient.Controls.Add(Me.lblNetworkClientPort)
        Me.grpClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpClient.Location = New System.Drawing.Point(9, 6)
        Me.grpClient.Name = "grpClient"
        Me.grpClient.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpClient.Size = New System.Drawing.Size(421, 92)
        Me.grpClient.TabIndex = 1
        Me.grpClient.TabStop = False
        Me.grpClient.Text = "クライアント"
        '
        'chkNetworkClientFlag
        '
        Me.chkNetworkClientFlag.AutoSize = True
        Me.chkNetworkClientFlag.Checked = True
        Me.chkNetworkClientFlag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNetworkClientFlag.Location = New System.Drawing.Point(90, 20)
        Me.chkNetworkClientFlag.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkNetworkClientFlag.Name = "chkNetworkClientFlag"
        Me.chkNetworkClientFlag.Size = New System.Drawing.Size(151, 16)
        Me.chkNetworkClientFlag.TabIndex = 0
        Me.chkNetworkClientFlag.Text = "クライアント機能を使用する"
        Me.chkNetworkClientFlag.UseVisualStyleBackColor = True
        '
        'lblNetworkClientFlag
        '
        Me.lblNetworkClientFlag.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNetworkClientFlag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetworkClientFlag.Location = New System.Drawing.Point(9, 18)
        Me.lblNetworkClientFlag.Margin = New System.Windows.Forms.Padding(3)
        Me.lblNetworkClientFlag.Name = "lblNetworkClientFlag"
        Me.lblNetworkClientFlag.Size = New System.Drawing.Size(75, 20)
        Me.lblNetworkClientFlag.TabIndex = 33
        Me.lblNetworkClientFlag.Text = "使用"
        Me.lblNetworkClientFlag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNetworkClientHost
        '
        Me.lblNetworkClientHost.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNetworkClientHost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetworkClientHost.Location = New System.Drawing.Point(9, 41)
        Me.lblNetworkClientHost.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblNetworkClientHost.Name = "lblNetworkClientHost"
        Me.lblNetworkClientHost.Size = New System.Drawing.Size(75, 19)
        Me.lblNetworkClientHost.TabIndex = 30
        Me.lblNetworkClientHost.Text = "接続先ホスト"
        Me.lblNetworkClientHost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNetworkClientHost
        '
        Me.txtNetworkClientHost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNetworkClientHost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtNetworkClientHost.Location = New System.Drawing.Point(87, 41)
        Me.txtNetworkClientHost.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNetworkClientHost.Name = "txtNetworkClientHost"
        Me.txtNetworkClientHost.Size = New System.Drawing.Size(325, 19)
        Me.txtNetworkClientHost.TabIndex = 1
        Me.txtNetworkClientHost.Text = "127.0.0.1"
        '
        'txtNetworkClientPort
        '
        Me.txtNetworkClientPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNetworkClientPort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtNetworkClientPort.Location = New System.Drawing.Point(87, 63)
        Me.txtNetworkClientPort.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNetworkClientPort.MaxLength = 8
        Me.txtNetworkClientPort.Name = "txtNetworkClientPort"
        Me.txtNetworkClientPort.Size = New System.Drawing.Size(140, 19)
        Me.txtNetworkClientPort.TabIndex = 2
        Me.txtNetworkClientPort.Text = "63347"
        '
        'lblNetworkClientPort
        '
        Me.lblNetworkClientPort.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNetworkClientPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetworkClientPort.Location = New System.Drawing.Point(9, 63)
        Me.lblNetworkClientPort.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblNetworkClientPort.Name = "lblNetworkClientPort"
        Me.lblNetworkClientPort.Size = New System.Drawing.Size(75, 19)
        Me.lblNetworkClientPort.TabIndex = 32
        Me.lblNetworkClientPort.Text = "接続先ポート"
        Me.lblNetworkClientPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlServer
        '
        Me.pnlServer.Controls.Add(Me.grpServer)
        Me.pnlServer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlServer.Location = New System.Drawing.Point(0, 0)
        Me.pnlServer.Name = "pnlServer"
        Me.pnlServer.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlServer.Size = New System.Drawing.Size(439, 101)
        Me.pnlServer.TabIndex = 0
        '
        'grpServer
        '
        Me.grpServer.Controls.Add(Me.chkNetworkServerFlag)
        Me.grpServer.Controls.Add(Me.lblNetworkServerFlag)
        Me.grpServer.Controls.Add(Me.lblNetworkServerHost)
        Me.grpServer.Controls.Add(Me.txtNetworkServerHost)
        Me.grpServer.Controls.Add(Me.txtNetworkServerPort)
        Me.grpServer.Controls.Add(Me.lblNetworkServerPort)
        Me.grpServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpServer.Location = New System.Drawing.Point(9, 6)
        Me.grpServer.Name = "grpServer"
        Me.grpServer.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpServer.Size = New System.Drawing.Size(421, 92)
        Me.grpServer.TabIndex = 0
        Me.grpServer.TabStop = False
        Me.grpServer.Text = "サーバー"
        '
        'chkNetworkServerFlag
        '
        Me.chkNetworkServerFlag.AutoSize = True
        Me.chkNetworkServerFlag.Checked = True
        Me.chkNetworkServerFlag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNetworkServerFlag.Location = New System.Drawing.Point(90, 20)
        Me.chkNetworkServerFlag.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkNetworkServerFlag.Name = "chkNetworkServerFlag"
        Me.chkNetworkServerFlag.Size = New System.Drawing.Size(140, 16)
        Me.chkNetworkServerFlag.TabIndex = 0
        Me.chkNetworkServerFlag.Text = "サーバー機能を使用する"
        Me.chkNetworkServerFlag.UseVisualStyleBackColor = True
        '
        'lblNetworkServerFlag
        '
        Me.lblNetworkServerFlag.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNetworkServerFlag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetworkServerFlag.Location = New System.Drawing.Point(9, 18)
        Me.lblNetworkServerFlag.Margin = New System.Windows.Forms.Padding(3)
        Me.lblNetworkServerFlag.Name = "lblNetworkServerFlag"
        Me.lblNetworkServerFlag.Size = New System.Drawing.Size(75, 20)
        Me.lblNetworkServerFlag.TabIndex = 27
        Me.lblNetworkServerFlag.Text = "使用"
        Me.lblNetworkServerFlag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNetworkServerHost
        '
        Me.lblNetworkServerHost.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNetworkServerHost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetworkServerHost.Location = New System.Drawing.Point(9, 41)
        Me.lblNetworkServerHost.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblNetworkServerHost.Name = "lblNetworkServerHost"
        Me.lblNetworkServerHost.Size = New System.Drawing.Size(75, 19)
        Me.lblNetworkServerHost.TabIndex = 22
        Me.lblNetworkServerHost.Text = "受入ホスト"
        Me.lblNetworkServerHost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNetworkServerHost
        '
        Me.txtNetworkServerHost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNetworkServerHost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtNetworkServerHost.Location = New System.Drawing.Point(87, 41)
        Me.txtNetworkServerHost.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNetworkServerHost.Name = "txtNetworkServerHost"
        Me.txtNetworkServerHost.ReadOnly = True
        Me.txtNetworkServerHost.Size = New System.Drawing.Size(325, 19)
        Me.txtNetworkServerHost.TabIndex = 1
        Me.txtNetworkServerHost.Text = "0.0.0.0"
        '
        'txtNetworkServerPort
        '
        Me.txtNetworkServerPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNetworkServerPort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtNetworkServerPort.Location = New System.Drawing.Point(87, 63)
        Me.txtNetworkServerPort.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNetworkServerPort.MaxLength = 8
        Me.txtNetworkServerPort.Name = "txtNetworkServerPort"
        Me.txtNetworkServerPort.Size = New System.Drawing.Size(140, 19)
        Me.txtNetworkServerPort.TabIndex = 2
        Me.txtNetworkServerPort.Text = "63347"
        '
        'lblNetworkServerPort
        '
        Me.lblNetworkServerPort.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNetworkServerPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetworkServerPort.Location = New System.Drawing.Point(9, 63)
        Me.lblNetworkServerPort.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblNetworkServerPort.Name = "lblNetworkServerPort"
        Me.lblNetworkServerPort.Size = New System.Drawing.Size(75, 19)
        Me.lblNetworkServerPort.TabIndex = 24
        Me.lblNetworkServerPort.Text = "受入ポート"
        Me.lblNetworkServerPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpLog
        '
        Me.tpLog.Controls.Add(Me.pnlLog)
        Me.tpLog.Location = New System.Drawing.Point(4, 22)
        Me.tpLog.Name = "tpLog"
        Me.tpLog.Size = New System.Drawing.Size(439, 365)
        Me.tpLog.TabIndex = 7
        Me.tpLog.Text = "ログ"
        Me.tpLog.UseVisualStyleBackColor = True
        '
        'pnlLog
        '
        Me.pnlLog.Controls.Add(Me.grpLog)
        Me.pnlLog.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlLog.Name = "pnlLog"
        Me.pnlLog.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlLog.Size = New System.Drawing.Size(439, 151)
        Me.pnlLog.TabIndex = 0
        '
        'grpLog
        '
        Me.grpLog.Controls.Add(Me.chkLogFileFlag)
        Me.grpLog.Controls.Add(Me.chkLogUseValueLog)
        Me.grpLog.Controls.Add(Me.chkLogUseNetworkLog)
        Me.grpLog.Controls.Add(Me.chkLogUseOperationLog)
        Me.grpLog.Controls.Add(Me.lblLogFile)
        Me.grpLog.Controls.Add(Me.chkLogUseFileLog)
        Me.grpLog.Controls.Add(Me.lblLogUse)
        Me.grpLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpLog.Location = New System.Drawing.Point(9, 6)
        Me.grpLog.Name = "grpLog"
        Me.grpLog.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpLog.Size = New System.Drawing.Size(421, 142)
        Me.grpLog.TabIndex = 0
        Me.grpLog.TabStop = False
        Me.grpLog.Text = "ログ"
        '
        'chkLogFileFlag
        '
        Me.chkLogFileFlag.AutoSize = True
        Me.chkLogFileFlag.Checked = True
        Me.chkLogFileFlag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogFileFlag.Location = New System.Drawing.Point(90, 115)
        Me.chkLogFileFlag.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkLogFileFlag.Name = "chkLogFileFlag"
        Me.chkLogFileFlag.Size = New System.Drawing.Size(137, 16)
        Me.chkLogFileFlag.TabIndex = 4
        Me.chkLogFileFlag.Text = "ログをファイルに出力する"
        Me.chkLogFileFlag.UseVisualStyleBackColor = True
        '
        'chkLogUseValueLog
        '
        Me.chkLogUseValueLog.AutoSize = True
        Me.chkLogUseValueLog.Checked = True
        Me.chkLogUseValueLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogUseValueLog.Location = New System.Drawing.Point(90, 43)
        Me.chkLogUseValueLog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkLogUseValueLog.Name = "chkLogUseValueLog"
        Me.chkLogUseValueLog.Size = New System.Drawing.Size(231, 16)
        Me.chkLogUseValueLog.TabIndex = 1
        Me.chkLogUseValueLog.Text = "値変更ログ（セレクターの値が変更された時）"
        Me.chkLogUseValueLog.UseVisualStyleBackColor = True
        '
        'chkLogUseNetworkLog
        '
        Me.chkLogUseNetworkLog.AutoSize = True
        Me.chkLogUseNetworkLog.Checked = True
        Me.chkLogUseNetworkLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogUseNetworkLog.Location = New System.Drawing.Point(90, 89)
        Me.chkLogUseNetworkLog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkLogUseNetworkLog.Name = "chkLogUseNetworkLog"
        Me.chkLogUseNetworkLog.Size = New System.Drawing.Size(66, 16)
        Me.chkLogUseNetworkLog.TabIndex = 3
        Me.chkLogUseNetworkLog.Text = "通信ログ"
        Me.chkLogUseNetworkLog.UseVisualStyleBackColor = True
        '
        'chkLogUseOperationLog
        '
        Me.chkLogUseOperationLog.AutoSize = True
        Me.chkLogUseOperationLog.Checked = True
        Me.chkLogUseOperationLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogUseOperationLog.Location = New System.Drawing.Point(90, 66)
        Me.chkLogUseOperationLog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkLogUseOperationLog.Name = "chkLogUseOperationLog"
        Me.chkLogUseOperationLog.Size = New System.Drawing.Size(275, 16)
        Me.chkLogUseOperationLog.TabIndex = 2
        Me.chkLogUseOperationLog.Text = "操作実行ログ（イベントデータ内の操作を実行した時）"
        Me.chkLogUseOperationLog.UseVisualStyleBackColor = True
        '
        'lblLogFile
        '
        Me.lblLogFile.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLogFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogFile.Location = New System.Drawing.Point(9, 113)
        Me.lblLogFile.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLogFile.Name = "lblLogFile"
        Me.lblLogFile.Size = New System.Drawing.Size(75, 19)
        Me.lblLogFile.TabIndex = 26
        Me.lblLogFile.Text = "ログファイル"
        Me.lblLogFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkLogUseFileLog
        '
        Me.chkLogUseFileLog.AutoSize = True
        Me.chkLogUseFileLog.Checked = True
        Me.chkLogUseFileLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogUseFileLog.Location = New System.Drawing.Point(90, 20)
        Me.chkLogUseFileLog.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkLogUseFileLog.Name = "chkLogUseFileLog"
        Me.chkLogUseFileLog.Size = New System.Drawing.Size(100, 16)
        Me.chkLogUseFileLog.TabIndex = 0
        Me.chkLogUseFileLog.Text = "ファイル関連ログ"
        Me.chkLogUseFileLog.UseVisualStyleBackColor = True
        '
        'lblLogUse
        '
        Me.lblLogUse.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLogUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogUse.Location = New System.Drawing.Point(9, 18)
        Me.lblLogUse.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLogUse.Name = "lblLogUse"
        Me.lblLogUse.Size = New System.Drawing.Size(75, 89)
        Me.lblLogUse.TabIndex = 24
        Me.lblLogUse.Text = "使用"
        Me.lblLogUse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpSafety
        '
        Me.tpSafety.Controls.Add(Me.pnlOutput)
        Me.tpSafety.Controls.Add(Me.Panel1)
        Me.tpSafety.Controls.Add(Me.pnlHotKey)
        Me.tpSafety.Location = New System.Drawing.Point(4, 22)
        Me.tpSafety.Name = "tpSafety"
        Me.tpSafety.Size = New System.Drawing.Size(439, 365)
        Me.tpSafety.TabIndex = 4
        Me.tpSafety.Text = "安全"
        Me.tpSafety.UseVisualStyleBackColor = True
        '
        'pnlOutput
        '
        Me.pnlOutput.Controls.Add(Me.grpOutput)
        Me.pnlOutput.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOutput.Location = New System.Drawing.Point(0, 113)
        Me.pnlOutput.Name = "pnlOutput"
        Me.pnlOutput.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlOutput.Size = New System.Drawing.Size(439, 83)
        Me.pnlOutput.TabIndex = 2
        '
        'grpOutput
        '
        Me.grpOutput.Controls.Add(Me.chkOutputAnyExtension)
        Me.grpOutput.Controls.Add(Me.lblOutputAnyExtension)
        Me.grpOutput.Controls.Add(Me.chkOutputFlag)
        Me.grpOutput.Controls.Add(Me.lblOutputFlag)
        Me.grpOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpOutput.Location = New System.Drawing.Point(9, 6)
        Me.grpOutput.Name = "grpOutput"
        Me.grpOutput.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpOutput.Size = New System.Drawing.Size(421, 74)
        Me.grpOutput.TabIndex = 2
        Me.grpOutput.TabStop = False
        Me.grpOutput.Text = "出力"
        '
        'chkOutputAnyExtension
        '
        Me.chkOutputAnyExtension.AutoSize = True
        Me.chkOutputAnyExtension.Checked = True
        Me.chkOutputAnyExtension.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOutputAnyExtension.Location = New System.Drawing.Point(90, 43)
        Me.chkOutputAnyExtension.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkOutputAnyExtension.Name = "chkOutputAnyExtension"
        Me.chkOutputAnyExtension.Size = New System.Drawing.Size(163, 16)
        Me.chkOutputAnyExtension.TabIndex = 1
        Me.chkOutputAnyExtension.Text = "拡張子をチェックせず出力する"
        Me.chkOutputAnyExtension.UseVisualStyleBackColor = True
        '
        'lblOutputAnyExtension
        '
        Me.lblOutputAnyExtension.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOutputAnyExtension.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutputAnyExtension.Location = New System.Drawing.Point(9, 41)
        Me.lblOutputAnyExtension.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblOutputAnyExtension.Name = "lblOutputAnyExtension"
        Me.lblOutputAnyExtension.Size = New System.Drawing.Size(75, 20)
        Me.lblOutputAnyExtension.TabIndex = 1
        Me.lblOutputAnyExtension.Text = "ファイル出力"
        Me.lblOutputAnyExtension.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkOutputFlag
        '
        Me.chkOutputFlag.AutoSize = True
        Me.chkOutputFlag.Checked = True
        Me.chkOutputFlag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOutputFlag.Location = New System.Drawing.Point(90, 20)
        Me.chkOutputFlag.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkOutputFlag.Name = "chkOutputFlag"
        Me.chkOutputFlag.Size = New System.Drawing.Size(100, 16)
        Me.chkOutputFlag.TabIndex = 0
        Me.chkOutputFlag.Text = "出力を使用する"
        Me.chkOutputFlag.UseVisualStyleBackColor = True
        '
        'lblOutputFlag
        '
        Me.lblOutputFlag.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOutputFlag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutputFlag.Location = New System.Drawing.Point(9, 18)
        Me.lblOutputFlag.Margin = New System.Windows.Forms.Padding(3)
        Me.lblOutputFlag.Name = "lblOutputFlag"
        Me.lblOutputFlag.Size = New System.Drawing.Size(75, 20)
        Me.lblOutputFlag.TabIndex = 0
        Me.lblOutputFlag.Text = "使用"
        Me.lblOutputFlag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHotKey
        '
        Me.pnlHotKey.Controls.Add(Me.grpHotkey)
        Me.pnlHotKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHotKey.Location = New System.Drawing.Point(0, 0)
        Me.pnlHotKey.Name = "pnlHotKey"
        Me.pnlHotKey.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlHotKey.Size = New System.Drawing.Size(439, 56)
        Me.pnlHotKey.TabIndex = 0
        '
        'grpHotkey
        '
        Me.grpHotkey.Controls.Add(Me.chkHotKeyFlag)
        Me.grpHotkey.Controls.Add(Me.lblHotKeyFlag)
        Me.grpHotkey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpHotkey.Location = New System.Drawing.Point(9, 6)
        Me.grpHotkey.Name = "grpHotkey"
        Me.grpHotkey.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpHotkey.Size = New System.Drawing.Size(421, 47)
        Me.grpHotkey.TabIndex = 0
        Me.grpHotkey.TabStop = False
        Me.grpHotkey.Text = "ホットキー"
        '
        'chkHotKeyFlag
        '
        Me.chkHotKeyFlag.AutoSize = True
        Me.chkHotKeyFlag.Checked = True
        Me.chkHotKeyFlag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHotKeyFlag.Location = New System.Drawing.Point(90, 20)
        Me.chkHotKeyFlag.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkHotKeyFlag.Name = "chkHotKeyFlag"
        Me.chkHotKeyFlag.Size = New System.Drawing.Size(121, 16)
        Me.chkHotKeyFlag.TabIndex = 0
        Me.chkHotKeyFlag.Text = "ホットキーを使用する"
        Me.chkHotKeyFlag.UseVisualStyleBackColor = True
        '
        'lblHotKeyFlag
        '
        Me.lblHotKeyFlag.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblHotKeyFlag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHotKeyFlag.Location = New System.Drawing.Point(9, 18)
        Me.lblHotKeyFlag.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHotKeyFlag.Name = "lblHotKeyFlag"
        Me.lblHotKeyFlag.Size = New System.Drawing.Size(75, 20)
        Me.lblHotKeyFlag.TabIndex = 0
        Me.lblHotKeyFlag.Text = "使用"
        Me.lblHotKeyFlag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpOthers
        '
        Me.tpOthers.Controls.Add(Me.pnlMenu)
        Me.tpOthers.Location = New System.Drawing.Point(4, 22)
        Me.tpOthers.Name = "tpOthers"
        Me.tpOthers.Size = New System.Drawing.Size(439, 365)
        Me.tpOthers.TabIndex = 6
        Me.tpOthers.Text = "その他"
        Me.tpOthers.UseVisualStyleBackColor = True
        '
        'pnlMenu
        '
        Me.pnlMenu.Controls.Add(Me.grpMenu)
        Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlMenu.Size = New System.Drawing.Size(439, 57)
        Me.pnlMenu.TabIndex = 0
        '
        'grpMenu
        '
        Me.grpMenu.Controls.Add(Me.chkMenuItemOpenFolder)
        Me.grpMenu.Controls.Add(Me.lblMenuItemOpenFolder)
        Me.grpMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpMenu.Location = New System.Drawing.Point(9, 6)
        Me.grpMenu.Name = "grpMenu"
        Me.grpMenu.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpMenu.Size = New System.Drawing.Size(421, 48)
        Me.grpMenu.TabIndex = 0
        Me.grpMenu.TabStop = False
        Me.grpMenu.Text = "メニュー"
        '
        'chkMenuItemOpenFolder
        '
        Me.chkMenuItemOpenFolder.AutoSize = True
        Me.chkMenuItemOpenFolder.Checked = True
        Me.chkMenuItemOpenFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMenuItemOpenFolder.Location = New System.Drawing.Point(90, 20)
        Me.chkMenuItemOpenFolder.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkMenuItemOpenFolder.Name = "chkMenuItemOpenFolder"
        Me.chkMenuItemOpenFolder.Size = New System.Drawing.Size(228, 16)
        Me.chkMenuItemOpenFolder.TabIndex = 0
        Me.chkMenuItemOpenFolder.Text = "ファイルメニューに「フォルダを開く」を表示する"
        Me.chkMenuItemOpenFolder.UseVisualStyleBackColor = True
        '
        'lblMenuItemOpenFolder
        '
        Me.lblMenuItemOpenFolder.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMenuItemOpenFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMenuItemOpenFolder.Location = New System.Drawing.Point(9, 18)
        Me.lblMenuItemOpenFolder.Margin = New System.Windows.Forms.Padding(3)
        Me.lblMenuItemOpenFolder.Name = "lblMenuItemOpenFolder"
        Me.lblMenuItemOpenFolder.Size = New System.Drawing.Size(75, 20)
        Me.lblMenuItemOpenFolder.TabIndex = 64
        Me.lblMenuItemOpenFolder.Text = "表示"
        Me.lblMenuItemOpenFolder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grpView)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.Panel1.Size = New System.Drawing.Size(439, 57)
        Me.Panel1.TabIndex = 1
        '
        'grpView
        '
        Me.grpView.Controls.Add(Me.lblViewLoopLimit1)
        Me.grpView.Controls.Add(Me.numViewLoopLimit)
        Me.grpView.Controls.Add(Me.lblViewLoopLimit)
        Me.grpView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpView.Location = New System.Drawing.Point(9, 6)
        Me.grpView.Name = "grpView"
        Me.grpView.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpView.Size = New System.Drawing.Size(421, 48)
        Me.grpView.TabIndex = 1
        Me.grpView.TabStop = False
        Me.grpView.Text = "ビュー"
        '
        'lblViewLoopLimit
        '
        Me.lblViewLoopLimit.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblViewLoopLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblViewLoopLimit.Location = New System.Drawing.Point(9, 18)
        Me.lblViewLoopLimit.Margin = New System.Windows.Forms.Padding(3)
        Me.lblViewLoopLimit.Name = "lblViewLoopLimit"
        Me.lblViewLoopLimit.Size = New System.Drawing.Size(75, 19)
        Me.lblViewLoopLimit.TabIndex = 0
        Me.lblViewLoopLimit.Text = "変更限界"
        Me.lblViewLoopLimit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numViewLoopLimit
        '
        Me.numViewLoopLimit.Location = New System.Drawing.Point(87, 18)
        Me.numViewLoopLimit.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numViewLoopLimit.Name = "numViewLoopLimit"
        Me.numViewLoopLimit.Size = New System.Drawing.Size(60, 19)
        Me.numViewLoopLimit.TabIndex = 0
        Me.numViewLoopLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numViewLoopLimit.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblViewLoopLimit1
        '
        Me.lblViewLoopLimit1.AutoSize = True
        Me.lblViewLoopLimit1.Location = New System.Drawing.Point(153, 21)
        Me.lblViewLoopLimit1.Name = "lblViewLoopLimit1"
        Me.lblViewLoopLimit1.Size = New System.Drawing.Size(223, 12)
        Me.lblViewLoopLimit1.TabIndex = 3
        Me.lblViewLoopLimit1.Text = "回を越える値の変更イベントは処理を打ち切る"
        '
        'frmConfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 441)
        Me.Controls.Add(Me.pnlTable)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(430, 360)
        Me.Name = "frmConfig"
        Me.ShowInTaskbar = False
        Me.Text = "設定"
        Me.Controls.SetChildIndex(Me.pnlTable, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.pnlTable.ResumeLayout(False)
        Me.tc.ResumeLayout(False)
        Me.tpCommon.ResumeLayout(False)
        Me.pnlMainForm.ResumeLayout(False)
        Me.grpMainForm.ResumeLayout(False)
        Me.grpMainForm.PerformLayout()
        CType(Me.numMainFormFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAppEnd.ResumeLayout(False)
        Me.grpAppEnd.ResumeLayout(False)
        Me.grpAppEnd.PerformLayout()
        Me.pnlAppStart.ResumeLayout(False)
        Me.grpAppStart.ResumeLayout(False)
        Me.grpAppStart.PerformLayout()
        Me.tpFile.ResumeLayout(False)
        Me.pnlTextListFile.ResumeLayout(False)
        Me.grpTextFile.ResumeLayout(False)
        Me.pnlPlayerListFile.ResumeLayout(False)
        Me.grpPlayerListFile.ResumeLayout(False)
        Me.grpPlayerListFile.PerformLayout()
        Me.pnlEventDataFile.ResumeLayout(False)
        Me.grpEventDataFile.ResumeLayout(False)
        CType(Me.numRecentFileCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNetwork.ResumeLayout(False)
        Me.pnlClient.ResumeLayout(False)
        Me.grpClient.ResumeLayout(False)
        Me.grpClient.PerformLayout()
        Me.pnlServer.ResumeLayout(False)
        Me.grpServer.ResumeLayout(False)
        Me.grpServer.PerformLayout()
        Me.tpLog.ResumeLayout(False)
        Me.pnlLog.ResumeLayout(False)
        Me.grpLog.ResumeLayout(False)
        Me.grpLog.PerformLayout()
        Me.tpSafety.ResumeLayout(False)
        Me.pnlOutput.ResumeLayout(False)
        Me.grpOutput.ResumeLayout(False)
        Me.grpOutput.PerformLayout()
        Me.pnlHotKey.ResumeLayout(False)
        Me.grpHotkey.ResumeLayout(False)
        Me.grpHotkey.PerformLayout()
        Me.tpOthers.ResumeLayout(False)
        Me.pnlMenu.ResumeLayout(False)
        Me.grpMenu.ResumeLayout(False)
        Me.grpMenu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.grpView.ResumeLayout(False)
        Me.grpView.PerformLayout()
        CType(Me.numViewLoopLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTable As System.Windows.Forms.Panel
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpCommon As System.Windows.Forms.TabPage
    Friend WithEvents tpNetwork As System.Windows.Forms.TabPage
    Friend WithEvents pnlAppEnd As System.Windows.Forms.Panel
    Friend WithEvents grpAppEnd As System.Windows.Forms.GroupBox
    Friend WithEvents lblAEShowExitMessage As System.Windows.Forms.Label
    Friend WithEvents pnlAppStart As System.Windows.Forms.Panel
    Friend WithEvents grpAppStart As System.Windows.Forms.GroupBox
    Friend WithEvents txtASEventFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblASReadLastFile As System.Windows.Forms.Label
    Friend WithEvents pnlClient As System.Windows.Forms.Panel
    Friend WithEvents grpClient As System.Windows.Forms.GroupBox
    Friend WithEvents pnlServer As System.Windows.Forms.Panel
    Friend WithEvents grpServer As System.Windows.Forms.GroupBox
    Friend WithEvents lblNetworkServerHost As System.Windows.Forms.Label
    Friend WithEvents txtNetworkServerHost As System.Windows.Forms.TextBox
    Friend WithEvents txtNetworkServerPort As System.Windows.Forms.TextBox
    Friend WithEvents lblNetworkServerPort As System.Windows.Forms.Label
    Friend WithEvents pnlMainForm As System.Windows.Forms.Panel
    Friend WithEvents grpMainForm As System.Windows.Forms.GroupBox
    Friend WithEvents lblMainFormTitle As System.Windows.Forms.Label
    Friend WithEvents txtMainFormTitle As System.Windows.Forms.TextBox
    Friend WithEvents chkAEShowExitMessage As System.Windows.Forms.CheckBox
    Friend WithEvents chkASReadLastFile As System.Windows.Forms.CheckBox
    Friend WithEvents lblASEventFilePath As System.Windows.Forms.Label
    Friend WithEvents btnASEventFilePath As ButtonEx
    Friend WithEvents chkNetworkServerFlag As System.Windows.Forms.CheckBox
    Friend WithEvents lblNetworkServerFlag As System.Windows.Forms.Label
    Friend WithEvents chkNetworkClientFlag As System.Windows.Forms.CheckBox
    Friend WithEvents lblNetworkClientFlag As System.Windows.Forms.Label
    Friend WithEvents lblNetworkClientHost As System.Windows.Forms.Label
    Friend WithEvents txtNetworkClientHost As System.Windows.Forms.TextBox
    Friend WithEvents txtNetworkClientPort As System.Windows.Forms.TextBox
    Friend WithEvents lblNetworkClientPort As System.Windows.Forms.Label
    Friend WithEvents btnMainFormTitle As ButtonEx
    Friend WithEvents tpFile As System.Windows.Forms.TabPage
    Friend WithEvents tpSafety As System.Windows.Forms.TabPage
    Friend WithEvents pnlPlayerListFile As System.Windows.Forms.Panel
    Friend WithEvents grpPlayerListFile As System.Windows.Forms.GroupBox
    Friend WithEvents lblPlayerListFileHeaderFlag As System.Windows.Forms.Label
    Friend WithEvents lblPlayerListFileEncoding As System.Windows.Forms.Label
    Friend WithEvents pnlEventDataFile As System.Windows.Forms.Panel
    Friend WithEvents grpEventDataFile As System.Windows.Forms.GroupBox
    Friend WithEvents lblRecentFileCount As System.Windows.Forms.Label
    Friend WithEvents pnlHotKey As System.Windows.Forms.Panel
    Friend WithEvents grpHotkey As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlayerListFileHeaderFlag As System.Windows.Forms.CheckBox
    Friend WithEvents cboPlayerListFileEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents numRecentFileCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkHotKeyFlag As System.Windows.Forms.CheckBox
    Friend WithEvents lblHotKeyFlag As System.Windows.Forms.Label
    Friend WithEvents btnRecentFileClear As ButtonEx
    Friend WithEvents numMainFormFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboMainFormFontName As System.Windows.Forms.ComboBox
    Friend WithEvents lblMainFormFontSize As System.Windows.Forms.Label
    Friend WithEvents lblMainFormFontName As System.Windows.Forms.Label
    Friend WithEvents pnlTextListFile As System.Windows.Forms.Panel
    Friend WithEvents grpTextFile As System.Windows.Forms.GroupBox
    Friend WithEvents cboTextListFileEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents lblTextFileEncoding As System.Windows.Forms.Label
    Friend WithEvents btnMainFormFont As ButtonEx
    Friend WithEvents tpOthers As System.Windows.Forms.TabPage
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents grpMenu As System.Windows.Forms.GroupBox
    Friend WithEvents chkMenuItemOpenFolder As System.Windows.Forms.CheckBox
    Friend WithEvents lblMenuItemOpenFolder As System.Windows.Forms.Label
    Friend WithEvents tpLog As System.Windows.Forms.TabPage
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents grpLog As System.Windows.Forms.GroupBox
    Friend WithEvents chkLogFileFlag As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogUseValueLog As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogUseNetworkLog As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogUseOperationLog As System.Windows.Forms.CheckBox
    Friend WithEvents lblLogFile As System.Windows.Forms.Label
    Friend WithEvents chkLogUseFileLog As System.Windows.Forms.CheckBox
    Friend WithEvents lblLogUse As System.Windows.Forms.Label
    Friend WithEvents btnASEventFilePathClear As ButtonEx
    Friend WithEvents chkOutputFlag As System.Windows.Forms.CheckBox
    Friend WithEvents lblOutputFlag As System.Windows.Forms.Label
    Friend WithEvents pnlOutput As System.Windows.Forms.Panel
    Friend WithEvents grpOutput As System.Windows.Forms.GroupBox
    Friend WithEvents chkOutputAnyExtension As System.Windows.Forms.CheckBox
    Friend WithEvents lblOutputAnyExtension As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpView As System.Windows.Forms.GroupBox
    Friend WithEvents lblViewLoopLimit1 As System.Windows.Forms.Label
    Friend WithEvents numViewLoopLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblViewLoopLimit As System.Windows.Forms.Label

End Class
