<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperationItemEdit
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
    'Windows フォーム デザイナーは、この手順を使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOperationItemEdit))
        Me.grpPlayer = New System.Windows.Forms.GroupBox
        Me.lblPlayer = New System.Windows.Forms.Label
        Me.cboPlayer = New System.Windows.Forms.ComboBox
        Me.lblPlayerValue = New System.Windows.Forms.Label
        Me.lblPlayerSwap = New System.Windows.Forms.Label
        Me.cboPlayer2 = New System.Windows.Forms.ComboBox
        Me.txtPlayer = New System.Windows.Forms.TextBox
        Me.lblMenuItemVisible = New System.Windows.Forms.Label
        Me.chkMenuItemVisible = New System.Windows.Forms.CheckBox
        Me.grpBasic = New System.Windows.Forms.GroupBox
        Me.lblUse = New System.Windows.Forms.Label
        Me.chkUse = New System.Windows.Forms.CheckBox
        Me.lblOperationType = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.cboOperationType = New System.Windows.Forms.ComboBox
        Me.grpItem = New System.Windows.Forms.GroupBox
        Me.lblItem = New System.Windows.Forms.Label
        Me.lblItemValue = New System.Windows.Forms.Label
        Me.lblItemIndex = New System.Windows.Forms.Label
        Me.lblItemSwap = New System.Windows.Forms.Label
        Me.lblItemNumber = New System.Windows.Forms.Label
        Me.cboItem = New System.Windows.Forms.ComboBox
        Me.cboItem2 = New System.Windows.Forms.ComboBox
        Me.numItem = New System.Windows.Forms.NumericUpDown
        Me.txtItem = New System.Windows.Forms.TextBox
        Me.grpKey = New System.Windows.Forms.GroupBox
        Me.lblHotKeyTitle = New System.Windows.Forms.Label
        Me.lblShortcutKeyTitle = New System.Windows.Forms.Label
        Me.lblHotKey = New System.Windows.Forms.Label
        Me.lblShortcutKey = New System.Windows.Forms.Label
        Me.btnHotKeyReset = New ButtonEx
        Me.btnHotKey = New ButtonEx
        Me.btnShortcutKeyReset = New ButtonEx
        Me.btnShortcutKey = New ButtonEx
        Me.pnlBasic = New System.Windows.Forms.Panel
        Me.pnlPlayerAndItem = New System.Windows.Forms.Panel
        Me.pnlKey = New System.Windows.Forms.Panel
        Me.grpPlayer.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.grpItem.SuspendLayout()
        CType(Me.numItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpKey.SuspendLayout()
        Me.pnlBasic.SuspendLayout()
        Me.pnlPlayerAndItem.SuspendLayout()
        Me.pnlKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(257, 296)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(179, 296)
        '
        'grpPlayer
        '
        Me.grpPlayer.Controls.Add(Me.lblPlayer)
        Me.grpPlayer.Controls.Add(Me.cboPlayer)
        Me.grpPlayer.Controls.Add(Me.lblPlayerValue)
        Me.grpPlayer.Controls.Add(Me.lblPlayerSwap)
        Me.grpPlayer.Controls.Add(Me.cboPlayer2)
        Me.grpPlayer.Controls.Add(Me.txtPlayer)
        Me.grpPlayer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPlayer.Location = New System.Drawing.Point(9, 6)
        Me.grpPlayer.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.grpPlayer.Name = "grpPlayer"
        Me.grpPlayer.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpPlayer.Size = New System.Drawing.Size(326, 70)
        Me.grpPlayer.TabIndex = 1
        Me.grpPlayer.TabStop = False
        Me.grpPlayer.Text = "プレイヤー"
        '
        'lblPlayer
        '
        Me.lblPlayer.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPlayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlayer.Location = New System.Drawing.Point(9, 18)
        Me.lblPlayer.Margin = New System.Windows.Forms.Padding(3)
        Me.lblPlayer.Name = "lblPlayer"
        Me.lblPlayer.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblPlayer.Size = New System.Drawing.Size(100, 20)
        Me.lblPlayer.TabIndex = 7
        Me.lblPlayer.Text = "対象プレイヤー"
        Me.lblPlayer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboPlayer
        '
        Me.cboPlayer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPlayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlayer.FormattingEnabled = True
        Me.cboPlayer.Location = New System.Drawing.Point(112, 18)
        Me.cboPlayer.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboPlayer.Name = "cboPlayer"
        Me.cboPlayer.Size = New System.Drawing.Size(205, 20)
        Me.cboPlayer.TabIndex = 0
        '
        'lblPlayerValue
        '
        Me.lblPlayerValue.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPlayerValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlayerValue.Location = New System.Drawing.Point(9, 41)
        Me.lblPlayerValue.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblPlayerValue.Name = "lblPlayerValue"
        Me.lblPlayerValue.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblPlayerValue.Size = New System.Drawing.Size(100, 19)
        Me.lblPlayerValue.TabIndex = 39
        Me.lblPlayerValue.Text = "変更値"
        Me.lblPlayerValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlayerSwap
        '
        Me.lblPlayerSwap.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPlayerSwap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlayerSwap.Location = New System.Drawing.Point(9, 18)
        Me.lblPlayerSwap.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblPlayerSwap.Name = "lblPlayerSwap"
        Me.lblPlayerSwap.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblPlayerSwap.Size = New System.Drawing.Size(100, 42)
        Me.lblPlayerSwap.TabIndex = 41
        Me.lblPlayerSwap.Text = "対象セレクター"
        Me.lblPlayerSwap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboPlayer2
        '
        Me.cboPlayer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPlayer2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlayer2.FormattingEnabled = True
        Me.cboPlayer2.Location = New System.Drawing.Point(112, 41)
        Me.cboPlayer2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboPlayer2.Name = "cboPlayer2"
        Me.cboPlayer2.Size = New System.Drawing.Size(205, 20)
        Me.cboPlayer2.TabIndex = 1
        '
        'txtPlayer
        '
        Me.txtPlayer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlayer.Location = New System.Drawing.Point(112, 41)
        Me.txtPlayer.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPlayer.Name = "txtPlayer"
        Me.txtPlayer.Size = New System.Drawing.Size(205, 19)
        Me.txtPlayer.TabIndex = 2
        '
        'lblMenuItemVisible
        '
        Me.lblMenuItemVisible.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMenuItemVisible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMenuItemVisible.Location = New System.Drawing.Point(9, 65)
        Me.lblMenuItemVisible.Margin = New System.Windows.Forms.Padding(3)
        Me.lblMenuItemVisible.Name = "lblMenuItemVisible"
        Me.lblMenuItemVisible.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblMenuItemVisible.Size = New System.Drawing.Size(100, 19)
        Me.lblMenuItemVisible.TabIndex = 2
        Me.lblMenuItemVisible.Text = "メニュー表示"
        Me.lblMenuItemVisible.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkMenuItemVisible
        '
        Me.chkMenuItemVisible.AutoSize = True
        Me.chkMenuItemVisible.Checked = True
        Me.chkMenuItemVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMenuItemVisible.Location = New System.Drawing.Point(115, 67)
        Me.chkMenuItemVisible.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkMenuItemVisible.Name = "chkMenuItemVisible"
        Me.chkMenuItemVisible.Size = New System.Drawing.Size(135, 16)
        Me.chkMenuItemVisible.TabIndex = 2
        Me.chkMenuItemVisible.Text = "操作メニューに表示する"
        Me.chkMenuItemVisible.UseVisualStyleBackColor = True
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.lblUse)
        Me.grpBasic.Controls.Add(Me.chkUse)
        Me.grpBasic.Controls.Add(Me.lblMenuItemVisible)
        Me.grpBasic.Controls.Add(Me.chkMenuItemVisible)
        Me.grpBasic.Controls.Add(Me.lblOperationType)
        Me.grpBasic.Controls.Add(Me.lblName)
        Me.grpBasic.Controls.Add(Me.txtName)
        Me.grpBasic.Controls.Add(Me.cboOperationType)
        Me.grpBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpBasic.Location = New System.Drawing.Point(9, 6)
        Me.grpBasic.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpBasic.Size = New System.Drawing.Size(326, 117)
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
        Me.lblUse.Size = New System.Drawing.Size(100, 19)
        Me.lblUse.TabIndex = 36
        Me.lblUse.Text = "使用"
        Me.lblUse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUse
        '
        Me.chkUse.AutoSize = True
        Me.chkUse.Checked = True
        Me.chkUse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse.Location = New System.Drawing.Point(115, 20)
        Me.chkUse.Margin = New System.Windows.Forms.Padding(3, 5, 3, 2)
        Me.chkUse.Name = "chkUse"
        Me.chkUse.Size = New System.Drawing.Size(118, 16)
        Me.chkUse.TabIndex = 0
        Me.chkUse.Text = "この操作を使用する"
        Me.chkUse.UseVisualStyleBackColor = True
        '
        'lblOperationType
        '
        Me.lblOperationType.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOperationType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOperationType.Location = New System.Drawing.Point(9, 87)
        Me.lblOperationType.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblOperationType.Name = "lblOperationType"
        Me.lblOperationType.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblOperationType.Size = New System.Drawing.Size(100, 20)
        Me.lblOperationType.TabIndex = 0
        Me.lblOperationType.Text = "種類"
        Me.lblOperationType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(9, 40)
        Me.lblName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblName.Name = "lblName"
        Me.lblName.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblName.Size = New System.Drawing.Size(100, 19)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "操作名"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(112, 40)
        Me.txtName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(205, 19)
        Me.txtName.TabIndex = 1
        '
        'cboOperationType
        '
        Me.cboOperationType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboOperationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperationType.FormattingEnabled = True
        Me.cboOperationType.Location = New System.Drawing.Point(112, 87)
        Me.cboOperationType.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboOperationType.Name = "cboOperationType"
        Me.cboOperationType.Size = New System.Drawing.Size(205, 20)
        Me.cboOperationType.TabIndex = 3
        '
        'grpItem
        '
        Me.grpItem.Controls.Add(Me.lblItem)
        Me.grpItem.Controls.Add(Me.lblItemValue)
        Me.grpItem.Controls.Add(Me.lblItemIndex)
        Me.grpItem.Controls.Add(Me.lblItemSwap)
        Me.grpItem.Controls.Add(Me.lblItemNumber)
        Me.grpItem.Controls.Add(Me.cboItem)
        Me.grpItem.Controls.Add(Me.cboItem2)
        Me.grpItem.Controls.Add(Me.numItem)
        Me.grpItem.Controls.Add(Me.txtItem)
        Me.grpItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpItem.Location = New System.Drawing.Point(9, 6)
        Me.grpItem.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.grpItem.Name = "grpItem"
        Me.grpItem.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpItem.Size = New System.Drawing.Size(326, 70)
        Me.grpItem.TabIndex = 1
        Me.grpItem.TabStop = False
        Me.grpItem.Text = "項目"
        '
        'lblItem
        '
        Me.lblItem.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItem.Location = New System.Drawing.Point(9, 18)
        Me.lblItem.Margin = New System.Windows.Forms.Padding(3)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblItem.Size = New System.Drawing.Size(100, 20)
        Me.lblItem.TabIndex = 41
        Me.lblItem.Text = "対象項目"
        Me.lblItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItemValue
        '
        Me.lblItemValue.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblItemValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemValue.Location = New System.Drawing.Point(9, 41)
        Me.lblItemValue.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblItemValue.Name = "lblItemValue"
        Me.lblItemValue.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblItemValue.Size = New System.Drawing.Size(100, 19)
        Me.lblItemValue.TabIndex = 47
        Me.lblItemValue.Text = "変更値"
        Me.lblItemValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItemIndex
        '
        Me.lblItemIndex.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblItemIndex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemIndex.Location = New System.Drawing.Point(9, 41)
        Me.lblItemIndex.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblItemIndex.Name = "lblItemIndex"
        Me.lblItemIndex.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblItemIndex.Size = New System.Drawing.Size(100, 19)
        Me.lblItemIndex.TabIndex = 46
        Me.lblItemIndex.Text = "移動量"
        Me.lblItemIndex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItemSwap
        '
        Me.lblItemSwap.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblItemSwap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemSwap.Location = New System.Drawing.Point(9, 18)
        Me.lblItemSwap.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblItemSwap.Name = "lblItemSwap"
        Me.lblItemSwap.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblItemSwap.Size = New System.Drawing.Size(100, 42)
        Me.lblItemSwap.TabIndex = 49
        Me.lblItemSwap.Text = "対象項目"
        Me.lblItemSwap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItemNumber
        '
        Me.lblItemNumber.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblItemNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemNumber.Location = New System.Drawing.Point(9, 41)
        Me.lblItemNumber.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblItemNumber.Name = "lblItemNumber"
        Me.lblItemNumber.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblItemNumber.Size = New System.Drawing.Size(100, 19)
        Me.lblItemNumber.TabIndex = 42
        Me.lblItemNumber.Text = "増減量"
        Me.lblItemNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboItem
        '
        Me.cboItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItem.FormattingEnabled = True
        Me.cboItem.Location = New System.Drawing.Point(112, 18)
        Me.cboItem.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboItem.Name = "cboItem"
        Me.cboItem.Size = New System.Drawing.Size(205, 20)
        Me.cboItem.TabIndex = 0
        '
        'cboItem2
        '
        Me.cboItem2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboItem2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItem2.FormattingEnabled = True
        Me.cboItem2.Location = New System.Drawing.Point(112, 41)
        Me.cboItem2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboItem2.Name = "cboItem2"
        Me.cboItem2.Size = New System.Drawing.Size(205, 20)
        Me.cboItem2.TabIndex = 1
        '
        'numItem
        '
        Me.numItem.Location = New System.Drawing.Point(112, 41)
        Me.numItem.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.numItem.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numItem.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.numItem.Name = "numItem"
        Me.numItem.Size = New System.Drawing.Size(90, 19)
        Me.numItem.TabIndex = 2
        Me.numItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtItem
        '
        Me.txtItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItem.Location = New System.Drawing.Point(112, 41)
        Me.txtItem.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtItem.Name = "txtItem"
        Me.txtItem.Size = New System.Drawing.Size(205, 19)
        Me.txtItem.TabIndex = 3
        '
        'grpKey
        '
        Me.grpKey.Controls.Add(Me.lblHotKeyTitle)
        Me.grpKey.Controls.Add(Me.lblShortcutKeyTitle)
        Me.grpKey.Controls.Add(Me.lblHotKey)
        Me.grpKey.Controls.Add(Me.lblShortcutKey)
        Me.grpKey.Controls.Add(Me.btnHotKeyReset)
        Me.grpKey.Controls.Add(Me.btnHotKey)
        Me.grpKey.Controls.Add(Me.btnShortcutKeyReset)
        Me.grpKey.Controls.Add(Me.btnShortcutKey)
        Me.grpKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpKey.Location = New System.Drawing.Point(9, 6)
        Me.grpKey.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.grpKey.Name = "grpKey"
        Me.grpKey.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpKey.Size = New System.Drawing.Size(326, 77)
        Me.grpKey.TabIndex = 2
        Me.grpKey.TabStop = False
        Me.grpKey.Text = "キー"
        '
        'lblHotKeyTitle
        '
        Me.lblHotKeyTitle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblHotKeyTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHotKeyTitle.Location = New System.Drawing.Point(9, 44)
        Me.lblHotKeyTitle.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblHotKeyTitle.Name = "lblHotKeyTitle"
        Me.lblHotKeyTitle.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblHotKeyTitle.Size = New System.Drawing.Size(100, 23)
        Me.lblHotKeyTitle.TabIndex = 12
        Me.lblHotKeyTitle.Text = "ホットキー"
        Me.lblHotKeyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblShortcutKeyTitle
        '
        Me.lblShortcutKeyTitle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblShortcutKeyTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShortcutKeyTitle.Location = New System.Drawing.Point(9, 18)
        Me.lblShortcutKeyTitle.Margin = New System.Windows.Forms.Padding(3)
        Me.lblShortcutKeyTitle.Name = "lblShortcutKeyTitle"
        Me.lblShortcutKeyTitle.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblShortcutKeyTitle.Size = New System.Drawing.Size(100, 23)
        Me.lblShortcutKeyTitle.TabIndex = 2
        Me.lblShortcutKeyTitle.Text = "ショートカットキー"
        Me.lblShortcutKeyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHotKey
        '
        Me.lblHotKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHotKey.BackColor = System.Drawing.SystemColors.Window
        Me.lblHotKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHotKey.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHotKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHotKey.Location = New System.Drawing.Point(112, 44)
        Me.lblHotKey.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblHotKey.Name = "lblHotKey"
        Me.lblHotKey.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblHotKey.Size = New System.Drawing.Size(79, 23)
        Me.lblHotKey.TabIndex = 3
        Me.lblHotKey.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShortcutKey
        '
        Me.lblShortcutKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShortcutKey.BackColor = System.Drawing.SystemColors.Window
        Me.lblShortcutKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShortcutKey.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblShortcutKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblShortcutKey.Location = New System.Drawing.Point(112, 18)
        Me.lblShortcutKey.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.lblShortcutKey.Name = "lblShortcutKey"
        Me.lblShortcutKey.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblShortcutKey.Size = New System.Drawing.Size(79, 23)
        Me.lblShortcutKey.TabIndex = 0
        Me.lblShortcutKey.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnHotKeyReset
        '
        Me.btnHotKeyReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHotKeyReset.Location = New System.Drawing.Point(257, 44)
        Me.btnHotKeyReset.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.btnHotKeyReset.Name = "btnHotKeyReset"
        Me.btnHotKeyReset.Size = New System.Drawing.Size(60, 23)
        Me.btnHotKeyReset.TabIndex = 5
        Me.btnHotKeyReset.Text = "リセット"
        Me.btnHotKeyReset.UseVisualStyleBackColor = True
        '
        'btnHotKey
        '
        Me.btnHotKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHotKey.Location = New System.Drawing.Point(194, 44)
        Me.btnHotKey.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.btnHotKey.Name = "btnHotKey"
        Me.btnHotKey.Size = New System.Drawing.Size(60, 23)
        Me.btnHotKey.TabIndex = 4
        Me.btnHotKey.Text = "変更..."
        Me.btnHotKey.UseVisualStyleBackColor = True
        '
        'btnShortcutKeyReset
        '
        Me.btnShortcutKeyReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShortcutKeyReset.Location = New System.Drawing.Point(257, 18)
        Me.btnShortcutKeyReset.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnShortcutKeyReset.Name = "btnShortcutKeyReset"
        Me.btnShortcutKeyReset.Size = New System.Drawing.Size(60, 23)
        Me.btnShortcutKeyReset.TabIndex = 2
        Me.btnShortcutKeyReset.Text = "リセット"
        Me.btnShortcutKeyReset.UseVisualStyleBackColor = True
        '
        'btnShortcutKey
        '
        Me.btnShortcutKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShortcutKey.Location = New System.Drawing.Point(194, 18)
        Me.btnShortcutKey.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnShortcutKey.Name = "btnShortcutKey"
        Me.btnShortcutKey.Size = New System.Drawing.Size(60, 23)
        Me.btnShortcutKey.TabIndex = 1
        Me.btnShortcutKey.Text = "変更..."
        Me.btnShortcutKey.UseVisualStyleBackColor = True
        '
        'pnlBasic
        '
        Me.pnlBasic.Controls.Add(Me.grpBasic)
        Me.pnlBasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBasic.Location = New System.Drawing.Point(0, 0)
        Me.pnlBasic.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.pnlBasic.Name = "pnlBasic"
        Me.pnlBasic.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlBasic.Size = New System.Drawing.Size(344, 126)
        Me.pnlBasic.TabIndex = 0
        '
        'pnlPlayerAndItem
        '
        Me.pnlPlayerAndItem.Controls.Add(Me.grpItem)
        Me.pnlPlayerAndItem.Controls.Add(Me.grpPlayer)
        Me.pnlPlayerAndItem.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPlayerAndItem.Location = New System.Drawing.Point(0, 126)
        Me.pnlPlayerAndItem.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.pnlPlayerAndItem.Name = "pnlPlayerAndItem"
        Me.pnlPlayerAndItem.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlPlayerAndItem.Size = New System.Drawing.Size(344, 79)
        Me.pnlPlayerAndItem.TabIndex = 1
        '
        'pnlKey
        '
        Me.pnlKey.Controls.Add(Me.grpKey)
        Me.pnlKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlKey.Location = New System.Drawing.Point(0, 205)
        Me.pnlKey.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.pnlKey.Name = "pnlKey"
        Me.pnlKey.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlKey.Size = New System.Drawing.Size(344, 86)
        Me.pnlKey.TabIndex = 2
        '
        'frmOperationItemEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(344, 331)
        Me.Controls.Add(Me.pnlKey)
        Me.Controls.Add(Me.pnlPlayerAndItem)
        Me.Controls.Add(Me.pnlBasic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(360, 370)
        Me.Name = "frmOperationItemEdit"
        Me.ShowInTaskbar = False
        Me.Text = "操作設定"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlBasic, 0)
        Me.Controls.SetChildIndex(Me.pnlPlayerAndItem, 0)
        Me.Controls.SetChildIndex(Me.pnlKey, 0)
        Me.grpPlayer.ResumeLayout(False)
        Me.grpPlayer.PerformLayout()
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.grpItem.ResumeLayout(False)
        Me.grpItem.PerformLayout()
        CType(Me.numItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpKey.ResumeLayout(False)
        Me.pnlBasic.ResumeLayout(False)
        Me.pnlPlayerAndItem.ResumeLayout(False)
        Me.pnlKey.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPlayer As System.Windows.Forms.GroupBox
    Friend WithEvents lblPlayer As System.Windows.Forms.Label
    Friend WithEvents lblMenuItemVisible As Label
    Friend WithEvents chkMenuItemVisible As System.Windows.Forms.CheckBox
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents lblOperationType As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cboOperationType As System.Windows.Forms.ComboBox
    Friend WithEvents grpItem As System.Windows.Forms.GroupBox
    Friend WithEvents cboPlayer2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPlayer As System.Windows.Forms.ComboBox
    Friend WithEvents txtPlayer As System.Windows.Forms.TextBox
    Friend WithEvents lblPlayerValue As System.Windows.Forms.Label
    Friend WithEvents lblPlayerSwap As System.Windows.Forms.Label
    Friend WithEvents numItem As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboItem As System.Windows.Forms.ComboBox
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents txtItem As System.Windows.Forms.TextBox
    Friend WithEvents cboItem2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemIndex As System.Windows.Forms.Label
    Friend WithEvents lblItemNumber As System.Windows.Forms.Label
    Friend WithEvents lblItemValue As System.Windows.Forms.Label
    Friend WithEvents lblItemSwap As System.Windows.Forms.Label
    Friend WithEvents grpKey As System.Windows.Forms.GroupBox
    Friend WithEvents lblShortcutKeyTitle As System.Windows.Forms.Label
    Friend WithEvents lblHotKey As System.Windows.Forms.Label
    Friend WithEvents lblHotKeyTitle As System.Windows.Forms.Label
    Friend WithEvents lblShortcutKey As System.Windows.Forms.Label
    Friend WithEvents btnHotKeyReset As ButtonEx
    Friend WithEvents btnHotKey As ButtonEx
    Friend WithEvents btnShortcutKeyReset As ButtonEx
    Friend WithEvents btnShortcutKey As ButtonEx
    Friend WithEvents pnlBasic As Panel
    Friend WithEvents pnlPlayerAndItem As Panel
    Friend WithEvents pnlKey As Panel
    Friend WithEvents lblUse As Label
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
End Class
