<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEventData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEventData))
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpView = New System.Windows.Forms.TabPage
        Me.gpView = New System.Windows.Forms.GroupBox
        Me.lstView = New ucViewList
        Me.tpNormalSelector = New System.Windows.Forms.TabPage
        Me.tlpNormalSelector = New System.Windows.Forms.TableLayoutPanel
        Me.grpNormalSelectorItem = New System.Windows.Forms.GroupBox
        Me.lstNormalSelectorItem = New ucSelectorItemList
        Me.grpNormalSelector = New System.Windows.Forms.GroupBox
        Me.lstNormalSelector = New ucSelectorList
        Me.tpPlayerSelector = New System.Windows.Forms.TabPage
        Me.tlpPlayerSelector = New System.Windows.Forms.TableLayoutPanel
        Me.grpPlayerSelectorItem = New System.Windows.Forms.GroupBox
        Me.lstPlayerSelectorItem = New ucSelectorItemList
        Me.grpPlayerSelector = New System.Windows.Forms.GroupBox
        Me.lstPlayerSelector = New ucSelectorList
        Me.tpPlayer = New System.Windows.Forms.TabPage
        Me.tlpPlayer = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnEditPlayerList = New ButtonEx
        Me.grpPlayerItemID = New System.Windows.Forms.GroupBox
        Me.lstPlayerItemID = New ucPlayerItemIDList
        Me.tpOperation = New System.Windows.Forms.TabPage
        Me.grpOperation = New System.Windows.Forms.GroupBox
        Me.lstOperationItem = New ucOperationItemList
        Me.tpOutput = New System.Windows.Forms.TabPage
        Me.grpOutput = New System.Windows.Forms.GroupBox
        Me.lstOutputItem = New ucOutputItemList
        Me.grpBasic = New System.Windows.Forms.GroupBox
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pnlTable = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.UcViewList1 = New ucViewList
        Me.tc.SuspendLayout()
        Me.tpView.SuspendLayout()
        Me.gpView.SuspendLayout()
        Me.tpNormalSelector.SuspendLayout()
        Me.tlpNormalSelector.SuspendLayout()
        Me.grpNormalSelectorItem.SuspendLayout()
        Me.grpNormalSelector.SuspendLayout()
        Me.tpPlayerSelector.SuspendLayout()
        Me.tlpPlayerSelector.SuspendLayout()
        Me.grpPlayerSelectorItem.SuspendLayout()
        Me.grpPlayerSelector.SuspendLayout()
        Me.tpPlayer.SuspendLayout()
        Me.tlpPlayer.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpPlayerItemID.SuspendLayout()
        Me.tpOperation.SuspendLayout()
        Me.grpOperation.SuspendLayout()
        Me.tpOutput.SuspendLayout()
        Me.grpOutput.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlTable.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.txtName.Location = New System.Drawing.Point(87, 18)
        Me.txtName.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(350, 19)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(9, 18)
        Me.lblName.Margin = New System.Windows.Forms.Padding(3)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(75, 19)
        Me.lblName.TabIndex = 22
        Me.lblName.Text = "イベント名"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDescription.Location = New System.Drawing.Point(87, 40)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(350, 19)
        Me.txtDescription.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescription.Location = New System.Drawing.Point(9, 40)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(75, 19)
        Me.lblDescription.TabIndex = 24
        Me.lblDescription.Text = "説明"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpView)
        Me.tc.Controls.Add(Me.tpNormalSelector)
        Me.tc.Controls.Add(Me.tpPlayerSelector)
        Me.tc.Controls.Add(Me.tpPlayer)
        Me.tc.Controls.Add(Me.tpOperation)
        Me.tc.Controls.Add(Me.tpOutput)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Location = New System.Drawing.Point(9, 6)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(446, 314)
        Me.tc.TabIndex = 0
        '
        'tpView
        '
        Me.tpView.Controls.Add(Me.gpView)
        Me.tpView.Location = New System.Drawing.Point(4, 22)
        Me.tpView.Name = "tpView"
        Me.tpView.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.tpView.Size = New System.Drawing.Size(438, 288)
        Me.tpView.TabIndex = 0
        Me.tpView.Text = "ビュー"
        Me.tpView.UseVisualStyleBackColor = True
        '
        'gpView
        '
        Me.gpView.Controls.Add(Me.lstView)
        Me.gpView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpView.Location = New System.Drawing.Point(9, 6)
        Me.gpView.Name = "gpView"
        Me.gpView.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.gpView.Size = New System.Drawing.Size(420, 273)
        Me.gpView.TabIndex = 0
        Me.gpView.TabStop = False
        Me.gpView.Text = "ビュー"
        '
        'lstView
        '
        Me.lstView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstView.Location = New System.Drawing.Point(9, 18)
        Me.lstView.Name = "lstView"
        Me.lstView.Size = New System.Drawing.Size(402, 246)
        Me.lstView.TabIndex = 0
        '
        'tpNormalSelector
        '
        Me.tpNormalSelector.Controls.Add(Me.tlpNormalSelector)
        Me.tpNormalSelector.Location = New System.Drawing.Point(4, 22)
        Me.tpNormalSelector.Name = "tpNormalSelector"
        Me.tpNormalSelector.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.tpNormalSelector.Size = New System.Drawing.Size(438, 288)
        Me.tpNormalSelector.TabIndex = 1
        Me.tpNormalSelector.Text = "通常セレクター"
        Me.tpNormalSelector.UseVisualStyleBackColor = True
        '
        'tlpNormalSelector
        '
        Me.tlpNormalSelector.ColumnCount = 1
        Me.tlpNormalSelector.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpNormalSelector.Controls.Add(Me.grpNormalSelectorItem, 0, 1)
        Me.tlpNormalSelector.Controls.Add(Me.grpNormalSelector, 0, 0)
        Me.tlpNormalSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpNormalSelector.Location = New System.Drawing.Point(9, 6)
        Me.tlpNormalSelector.Name = "tlpNormalSelector"
        Me.tlpNormalSelector.RowCount = 2
        Me.tlpNormalSelector.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpNormalSelector.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpNormalSelector.Size = New System.Drawing.Size(420, 273)
        Me.tlpNormalSelector.TabIndex = 3
        '
        'grpNormalSelectorItem
        '
        Me.grpNormalSelectorItem.Controls.Add(Me.lstNormalSelectorItem)
        Me.grpNormalSelectorItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpNormalSelectorItem.Location = New System.Drawing.Point(0, 139)
        Me.grpNormalSelectorItem.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.grpNormalSelectorItem.Name = "grpNormalSelectorItem"
        Me.grpNormalSelectorItem.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.grpNormalSelectorItem.Size = New System.Drawing.Size(420, 134)
        Me.grpNormalSelectorItem.TabIndex = 1
        Me.grpNormalSelectorItem.TabStop = False
        Me.grpNormalSelectorItem.Text = "通常セレクター共通項目"
        '
        'lstNormalSelectorItem
        '
        Me.lstNormalSelectorItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstNormalSelectorItem.Location = New System.Drawing.Point(9, 18)
        Me.lstNormalSelectorItem.Name = "lstNormalSelectorItem"
        Me.lstNormalSelectorItem.SelectorItemCaption = "Common"
        Me.lstNormalSelectorItem.Size = New System.Drawing.Size(402, 107)
        Me.lstNormalSelectorItem.TabIndex = 0
        '
        'grpNormalSelector
        '
        Me.grpNormalSelector.Controls.Add(Me.lstNormalSelector)
        Me.grpNormalSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpNormalSelector.Location = New System.Drawing.Point(0, 0)
        Me.grpNormalSelector.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.grpNormalSelector.Name = "grpNormalSelector"
        Me.grpNormalSelector.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.grpNormalSelector.Size = New System.Drawing.Size(420, 133)
        Me.grpNormalSelector.TabIndex = 0
        Me.grpNormalSelector.TabStop = False
        Me.grpNormalSelector.Text = "通常セレクター"
        '
        'lstNormalSelector
        '
        Me.lstNormalSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstNormalSelector.Location = New System.Drawing.Point(9, 18)
        Me.lstNormalSelector.Name = "lstNormalSelector"
        Me.lstNormalSelector.SelectorCaption = "Normal"
        Me.lstNormalSelector.Size = New System.Drawing.Size(402, 106)
        Me.lstNormalSelector.TabIndex = 0
        '
        'tpPlayerSelector
        '
        Me.tpPlayerSelector.Controls.Add(Me.tlpPlayerSelector)
        Me.tpPlayerSelector.Location = New System.Drawing.Point(4, 22)
        Me.tpPlayerSelector.Name = "tpPlayerSelector"
        Me.tpPlayerSelector.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.tpPlayerSelector.Size = New System.Drawing.Size(438, 288)
        Me.tpPlayerSelector.TabIndex = 2
        Me.tpPlayerSelector.Text = "プレイヤーセレクター"
        Me.tpPlayerSelector.UseVisualStyleBackColor = True
        '
        'tlpPlayerSelector
        '
        Me.tlpPlayerSelector.ColumnCount = 1
        Me.tlpPlayerSelector.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPlayerSelector.Controls.Add(Me.grpPlayerSelectorItem, 0, 1)
        Me.tlpPlayerSelector.Controls.Add(Me.grpPlayerSelector, 0, 0)
        Me.tlpPlayerSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPlayerSelector.Location = New System.Drawing.Point(9, 6)
        Me.tlpPlayerSelector.Name = "tlpPlayerSelector"
        Me.tlpPlayerSelector.RowCount = 2
        Me.tlpPlayerSelector.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPlayerSelector.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPlayerSelector.Size = New System.Drawing.Size(420, 273)
        Me.tlpPlayerSelector.TabIndex = 2
        '
        'grpPlayerSelectorItem
        '
        Me.grpPlayerSelectorItem.Controls.Add(Me.lstPlayerSelectorItem)
        Me.grpPlayerSelectorItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPlayerSelectorItem.Location = New System.Drawing.Point(0, 139)
        Me.grpPlayerSelectorItem.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.grpPlayerSelectorItem.Name = "grpPlayerSelectorItem"
        Me.grpPlayerSelectorItem.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.grpPlayerSelectorItem.Size = New System.Drawing.Size(420, 134)
        Me.grpPlayerSelectorItem.TabIndex = 1
        Me.grpPlayerSelectorItem.TabStop = False
        Me.grpPlayerSelectorItem.Text = "プレイヤーセレクター共通項目"
        '
        'lstPlayerSelectorItem
        '
        Me.lstPlayerSelectorItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPlayerSelectorItem.Location = New System.Drawing.Point(9, 18)
        Me.lstPlayerSelectorItem.Name = "lstPlayerSelectorItem"
        Me.lstPlayerSelectorItem.SelectorItemCaption = "Common"
        Me.lstPlayerSelectorItem.Size = New System.Drawing.Size(402, 107)
        Me.lstPlayerSelectorItem.TabIndex = 0
        '
        'grpPlayerSelector
        '
        Me.grpPlayerSelector.Controls.Add(Me.lstPlayerSelector)
        Me.grpPlayerSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPlayerSelector.Location = New System.Drawing.Point(0, 0)
        Me.grpPlayerSelector.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.grpPlayerSelector.Name = "grpPlayerSelector"
        Me.grpPlayerSelector.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.grpPlayerSelector.Size = New System.Drawing.Size(420, 133)
        Me.grpPlayerSelector.TabIndex = 0
        Me.grpPlayerSelector.TabStop = False
        Me.grpPlayerSelector.Text = "プレイヤーセレクター"
        '
        'lstPlayerSelector
        '
        Me.lstPlayerSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPlayerSelector.Location = New System.Drawing.Point(9, 18)
        Me.lstPlayerSelector.Name = "lstPlayerSelector"
        Me.lstPlayerSelector.SelectorCaption = "Player"
        Me.lstPlayerSelector.Size = New System.Drawing.Size(402, 106)
        Me.lstPlayerSelector.TabIndex = 0
        '
        'tpPlayer
        '
        Me.tpPlayer.Controls.Add(Me.tlpPlayer)
        Me.tpPlayer.Location = New System.Drawing.Point(4, 22)
        Me.tpPlayer.Name = "tpPlayer"
        Me.tpPlayer.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.tpPlayer.Size = New System.Drawing.Size(438, 288)
        Me.tpPlayer.TabIndex = 3
        Me.tpPlayer.Text = "プレイヤーデータ"
        Me.tpPlayer.UseVisualStyleBackColor = True
        '
        'tlpPlayer
        '
        Me.tlpPlayer.ColumnCount = 1
        Me.tlpPlayer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPlayer.Controls.Add(Me.GroupBox1, 0, 1)
        Me.tlpPlayer.Controls.Add(Me.grpPlayerItemID, 0, 0)
        Me.tlpPlayer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPlayer.Location = New System.Drawing.Point(9, 6)
        Me.tlpPlayer.Name = "tlpPlayer"
        Me.tlpPlayer.RowCount = 2
        Me.tlpPlayer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPlayer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.tlpPlayer.Size = New System.Drawing.Size(420, 273)
        Me.tlpPlayer.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnEditPlayerList)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 223)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.GroupBox1.Size = New System.Drawing.Size(420, 50)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "プレイヤーリスト"
        '
        'btnEditPlayerList
        '
        Me.btnEditPlayerList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditPlayerList.Location = New System.Drawing.Point(9, 18)
        Me.btnEditPlayerList.Name = "btnEditPlayerList"
        Me.btnEditPlayerList.Size = New System.Drawing.Size(402, 23)
        Me.btnEditPlayerList.TabIndex = 0
        Me.btnEditPlayerList.Text = "プレイヤーリスト編集"
        Me.btnEditPlayerList.UseVisualStyleBackColor = True
        '
        'grpPlayerItemID
        '
        Me.grpPlayerItemID.Controls.Add(Me.lstPlayerItemID)
        Me.grpPlayerItemID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPlayerItemID.Location = New System.Drawing.Point(0, 0)
        Me.grpPlayerItemID.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.grpPlayerItemID.Name = "grpPlayerItemID"
        Me.grpPlayerItemID.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.grpPlayerItemID.Size = New System.Drawing.Size(420, 217)
        Me.grpPlayerItemID.TabIndex = 0
        Me.grpPlayerItemID.TabStop = False
        Me.grpPlayerItemID.Text = "プレイヤーデータ項目"
        '
        'lstPlayerItemID
        '
        Me.lstPlayerItemID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPlayerItemID.Location = New System.Drawing.Point(9, 18)
        Me.lstPlayerItemID.Name = "lstPlayerItemID"
        Me.lstPlayerItemID.Size = New System.Drawing.Size(402, 190)
        Me.lstPlayerItemID.TabIndex = 0
        '
        'tpOperation
        '
        Me.tpOperation.Controls.Add(Me.grpOperation)
        Me.tpOperation.Location = New System.Drawing.Point(4, 22)
        Me.tpOperation.Name = "tpOperation"
        Me.tpOperation.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.tpOperation.Size = New System.Drawing.Size(438, 288)
        Me.tpOperation.TabIndex = 4
        Me.tpOperation.Text = "操作"
        Me.tpOperation.UseVisualStyleBackColor = True
        '
        'grpOperation
        '
        Me.grpOperation.Controls.Add(Me.lstOperationItem)
        Me.grpOperation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpOperation.Location = New System.Drawing.Point(9, 6)
        Me.grpOperation.Name = "grpOperation"
        Me.grpOperation.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.grpOperation.Size = New System.Drawing.Size(420, 273)
        Me.grpOperation.TabIndex = 0
        Me.grpOperation.TabStop = False
        Me.grpOperation.Text = "操作"
        '
        'lstOperationItem
        '
        Me.lstOperationItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstOperationItem.Location = New System.Drawing.Point(9, 18)
        Me.lstOperationItem.Name = "lstOperationItem"
        Me.lstOperationItem.Size = New System.Drawing.Size(402, 246)
        Me.lstOperationItem.TabIndex = 0
        '
        'tpOutput
        '
        Me.tpOutput.Controls.Add(Me.grpOutput)
        Me.tpOutput.Location = New System.Drawing.Point(4, 22)
        Me.tpOutput.Name = "tpOutput"
        Me.tpOutput.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.tpOutput.Size = New System.Drawing.Size(438, 288)
        Me.tpOutput.TabIndex = 5
        Me.tpOutput.Text = "出力"
        Me.tpOutput.UseVisualStyleBackColor = True
        '
        'grpOutput
        '
        Me.grpOutput.Controls.Add(Me.lstOutputItem)
        Me.grpOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpOutput.Location = New System.Drawing.Point(9, 6)
        Me.grpOutput.Name = "grpOutput"
        Me.grpOutput.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.grpOutput.Size = New System.Drawing.Size(420, 273)
        Me.grpOutput.TabIndex = 0
        Me.grpOutput.TabStop = False
        Me.grpOutput.Text = "出力"
        '
        'lstOutputItem
        '
        Me.lstOutputItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstOutputItem.Location = New System.Drawing.Point(9, 18)
        Me.lstOutputItem.Name = "lstOutputItem"
        Me.lstOutputItem.Size = New System.Drawing.Size(402, 246)
        Me.lstOutputItem.TabIndex = 0
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.lblName)
        Me.grpBasic.Controls.Add(Me.txtName)
        Me.grpBasic.Controls.Add(Me.txtDescription)
        Me.grpBasic.Controls.Add(Me.lblDescription)
        Me.grpBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpBasic.Location = New System.Drawing.Point(9, 6)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpBasic.Size = New System.Drawing.Size(446, 71)
        Me.grpBasic.TabIndex = 0
        Me.grpBasic.TabStop = False
        Me.grpBasic.Text = "イベント情報"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.grpBasic)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlTop.Size = New System.Drawing.Size(464, 80)
        Me.pnlTop.TabIndex = 0
        '
        'pnlTable
        '
        Me.pnlTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlTable.Controls.Add(Me.tc)
        Me.pnlTable.Location = New System.Drawing.Point(0, 80)
        Me.pnlTable.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTable.Name = "pnlTable"
        Me.pnlTable.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlTable.Size = New System.Drawing.Size(464, 323)
        Me.pnlTable.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UcViewList1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.GroupBox2.Size = New System.Drawing.Size(420, 273)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ビュー"
        '
        'UcViewList1
        '
        Me.UcViewList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcViewList1.Location = New System.Drawing.Point(9, 18)
        Me.UcViewList1.Name = "UcViewList1"
        Me.UcViewList1.Size = New System.Drawing.Size(402, 246)
        Me.UcViewList1.TabIndex = 0
        '
        'frmEventData
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 441)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlTable)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 380)
        Me.Name = "frmEventData"
        Me.ShowInTaskbar = False
        Me.Text = "イベントデータの編集"
        Me.Controls.SetChildIndex(Me.pnlTable, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.tc.ResumeLayout(False)
        Me.tpView.ResumeLayout(False)
        Me.gpView.ResumeLayout(False)
        Me.tpNormalSelector.ResumeLayout(False)
        Me.tlpNormalSelector.ResumeLayout(False)
        Me.grpNormalSelectorItem.ResumeLayout(False)
        Me.grpNormalSelector.ResumeLayout(False)
        Me.tpPlayerSelector.ResumeLayout(False)
        Me.tlpPlayerSelector.ResumeLayout(False)
        Me.grpPlayerSelectorItem.ResumeLayout(False)
        Me.grpPlayerSelector.ResumeLayout(False)
        Me.tpPlayer.ResumeLayout(False)
        Me.tlpPlayer.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.grpPlayerItemID.ResumeLayout(False)
        Me.tpOperation.ResumeLayout(False)
        Me.grpOperation.ResumeLayout(False)
        Me.tpOutput.ResumeLayout(False)
        Me.grpOutput.ResumeLayout(False)
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTable.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpView As System.Windows.Forms.TabPage
    Friend WithEvents tpNormalSelector As System.Windows.Forms.TabPage
    Friend WithEvents tpPlayerSelector As System.Windows.Forms.TabPage
    Friend WithEvents tpPlayer As System.Windows.Forms.TabPage
    Friend WithEvents gpView As System.Windows.Forms.GroupBox
    Friend WithEvents grpPlayerSelector As System.Windows.Forms.GroupBox
    Friend WithEvents tlpPlayerSelector As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpPlayerSelectorItem As System.Windows.Forms.GroupBox
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lstView As ucViewList
    Friend WithEvents lstPlayerSelectorItem As ucSelectorItemList
    Friend WithEvents lstPlayerSelector As ucSelectorList
    Friend WithEvents tlpPlayer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEditPlayerList As ButtonEx
    Friend WithEvents grpPlayerItemID As System.Windows.Forms.GroupBox
    Friend WithEvents lstPlayerItemID As ucPlayerItemIDList
    Friend WithEvents pnlTable As System.Windows.Forms.Panel
    Friend WithEvents tpOperation As System.Windows.Forms.TabPage
    Friend WithEvents grpOperation As System.Windows.Forms.GroupBox
    Friend WithEvents lstOperationItem As ucOperationItemList
    Friend WithEvents tlpNormalSelector As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpNormalSelectorItem As System.Windows.Forms.GroupBox
    Friend WithEvents lstNormalSelectorItem As ucSelectorItemList
    Friend WithEvents grpNormalSelector As System.Windows.Forms.GroupBox
    Friend WithEvents lstNormalSelector As ucSelectorList
    Friend WithEvents tpOutput As System.Windows.Forms.TabPage
    Friend WithEvents grpOutput As System.Windows.Forms.GroupBox
    Friend WithEvents lstOutputItem As ucOutputItemList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents UcViewList1 As ucViewList
End Class
