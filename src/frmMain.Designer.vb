<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container
        Me.mMain = New System.Windows.Forms.MenuStrip
        Me.miFile = New System.Windows.Forms.ToolStripMenuItem
        Me.miFOpenFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.miFSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.miFNewFile = New System.Windows.Forms.ToolStripMenuItem
        Me.miFOpenFile = New System.Windows.Forms.ToolStripMenuItem
        Me.miFSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.miFSaveFile = New System.Windows.Forms.ToolStripMenuItem
        Me.miFSaveAsFile = New System.Windows.Forms.ToolStripMenuItem
        Me.miFSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.miFRecentFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.miFSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.miFExit = New System.Windows.Forms.ToolStripMenuItem
        Me.miOperation = New System.Windows.Forms.ToolStripMenuItem
        Me.miVisible = New System.Windows.Forms.ToolStripMenuItem
        Me.miVShowAllViewForms = New System.Windows.Forms.ToolStripMenuItem
        Me.miVHideAllViewForms = New System.Windows.Forms.ToolStripMenuItem
        Me.miVSepView1 = New System.Windows.Forms.ToolStripSeparator
        Me.miVSepView2 = New System.Windows.Forms.ToolStripSeparator
        Me.miVPlayerNo = New System.Windows.Forms.ToolStripMenuItem
        Me.miVStatusBar = New System.Windows.Forms.ToolStripMenuItem
        Me.miTool = New System.Windows.Forms.ToolStripMenuItem
        Me.miTEditPlayerList = New System.Windows.Forms.ToolStripMenuItem
        Me.miTSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.miTEditEventData = New System.Windows.Forms.ToolStripMenuItem
        Me.miTSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.miTConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.miHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.miHSupport = New System.Windows.Forms.ToolStripMenuItem
        Me.miHAmazon = New System.Windows.Forms.ToolStripMenuItem
        Me.miHYouTubeChannel = New System.Windows.Forms.ToolStripMenuItem
        Me.miHSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.miHAboutBox = New System.Windows.Forms.ToolStripMenuItem
        Me.sMain = New System.Windows.Forms.StatusStrip
        Me.slblMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.slblCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlContents = New System.Windows.Forms.Panel
        Me.timChecker = New System.Windows.Forms.Timer(Me.components)
        Me.st = New SelectorTable
        Me.mMain.SuspendLayout()
        Me.sMain.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.SuspendLayout()
        '
        'mMain
        '
        Me.mMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFile, Me.miOperation, Me.miVisible, Me.miTool, Me.miHelp})
        Me.mMain.Location = New System.Drawing.Point(0, 0)
        Me.mMain.Name = "mMain"
        Me.mMain.Size = New System.Drawing.Size(464, 24)
        Me.mMain.TabIndex = 1
        Me.mMain.Text = "MenuStrip1"
        '
        'miFile
        '
        Me.miFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFOpenFolder, Me.miFSep1, Me.miFNewFile, Me.miFOpenFile, Me.miFSep2, Me.miFSaveFile, Me.miFSaveAsFile, Me.miFSep3, Me.miFRecentFiles, Me.miFSep4, Me.miFExit})
        Me.miFile.Name = "miFile"
        Me.miFile.Size = New System.Drawing.Size(70, 20)
        Me.miFile.Text = "ファイル(&F)"
        '
        'miFOpenFolder
        '
        Me.miFOpenFolder.Name = "miFOpenFolder"
        Me.miFOpenFolder.Size = New System.Drawing.Size(195, 22)
        Me.miFOpenFolder.Text = "フォルダを開く(&F)"
        '
        'miFSep1
        '
        Me.miFSep1.Name = "miFSep1"
        Me.miFSep1.Size = New System.Drawing.Size(192, 6)
        '
        'miFNewFile
        '
        Me.miFNewFile.Name = "miFNewFile"
        Me.miFNewFile.ShortcutKeyDisplayString = "Ctrl+N"
        Me.miFNewFile.Size = New System.Drawing.Size(195, 22)
        Me.miFNewFile.Text = "新規(&N)"
        '
        'miFOpenFile
        '
        Me.miFOpenFile.Name = "miFOpenFile"
        Me.miFOpenFile.ShortcutKeyDisplayString = "Ctrl+O"
        Me.miFOpenFile.Size = New System.Drawing.Size(195, 22)
        Me.miFOpenFile.Text = "開く(&O)..."
        '
        'miFSep2
        '
        Me.miFSep2.Name = "miFSep2"
        Me.miFSep2.Size = New System.Drawing.Size(192, 6)
        '
        'miFSaveFile
        '
        Me.miFSaveFile.Name = "miFSaveFile"
        Me.miFSaveFile.ShortcutKeyDisplayString = "Ctrl+S"
        Me.miFSaveFile.Size = New System.Drawing.Size(195, 22)
        Me.miFSaveFile.Text = "上書き保存(&S)"
        '
        'miFSaveAsFile
        '
        Me.miFSaveAsFile.Name = "miFSaveAsFile"
        Me.miFSaveAsFile.Size = New System.Drawing.Size(195, 22)
        Me.miFSaveAsFile.Text = "名前を付けて保存(&A)..."
        '
        'miFSep3
        '
        Me.miFSep3.Name = "miFSep3"
        Me.miFSep3.Size = New System.Drawing.Size(192, 6)
        '
        'miFRecentFiles
        '
        Me.miFRecentFiles.Name = "miFRecentFiles"
        Me.miFRecentFiles.Size = New System.Drawing.Size(195, 22)
        Me.miFRecentFiles.Text = "最近使ったファイル(&D)"
        '
        'miFSep4
        '
        Me.miFSep4.Name = "miFSep4"
        Me.miFSep4.Size = New System.Drawing.Size(192, 6)
        '
        'miFExit
        '
        Me.miFExit.Name = "miFExit"
        Me.miFExit.Size = New System.Drawing.Size(195, 22)
        Me.miFExit.Text = "終了(&X)"
        '
        'miOperation
        '
        Me.miOperation.Name = "miOperation"
        Me.miOperation.Size = New System.Drawing.Size(62, 20)
        Me.miOperation.Text = "操作(&O)"
        '
        'miVisible
        '
        Me.miVisible.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miVShowAllViewForms, Me.miVHideAllViewForms, Me.miVSepView1, Me.miVSepView2, Me.miVPlayerNo, Me.miVStatusBar})
        Me.miVisible.Name = "miVisible"
        Me.miVisible.Size = New System.Drawing.Size(61, 20)
        Me.miVisible.Text = "表示(&V)"
        '
        'miVShowAllViewForms
        '
        Me.miVShowAllViewForms.Name = "miVShowAllViewForms"
        Me.miVShowAllViewForms.Size = New System.Drawing.Size(176, 22)
        Me.miVShowAllViewForms.Text = "全てのビューを表示"
        '
        'miVHideAllViewForms
        '
        Me.miVHideAllViewForms.Name = "miVHideAllViewForms"
        Me.miVHideAllViewForms.Size = New System.Drawing.Size(176, 22)
        Me.miVHideAllViewForms.Text = "全てのビューを非表示"
        '
        'miVSepView1
        '
        Me.miVSepView1.Name = "miVSepView1"
        Me.miVSepView1.Size = New System.Drawing.Size(173, 6)
        '
        'miVSepView2
        '
        Me.miVSepView2.Name = "miVSepView2"
        Me.miVSepView2.Size = New System.Drawing.Size(173, 6)
        '
        'miVPlayerNo
        '
        Me.miVPlayerNo.Checked = True
        Me.miVPlayerNo.CheckOnClick = True
        Me.miVPlayerNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.miVPlayerNo.Name = "miVPlayerNo"
        Me.miVPlayerNo.Size = New System.Drawing.Size(176, 22)
        Me.miVPlayerNo.Text = "プレイヤー番号(&N)"
        '
        'miVStatusBar
        '
        Me.miVStatusBar.Checked = True
        Me.miVStatusBar.CheckOnClick = True
        Me.miVStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.miVStatusBar.Name = "miVStatusBar"
        Me.miVStatusBar.ShortcutKeyDisplayString = ""
        Me.miVStatusBar.Size = New System.Drawing.Size(176, 22)
        Me.miVStatusBar.Text = "ステータスバー(&S)"
        '
        'miTool
        '
        Me.miTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miTEditPlayerList, Me.miTSep1, Me.miTEditEventData, Me.miTSep2, Me.miTConfig})
        Me.miTool.Name = "miTool"
        Me.miTool.Size = New System.Drawing.Size(66, 20)
        Me.miTool.Text = "ツール(&T)"
        '
        'miTEditPlayerList
        '
        Me.miTEditPlayerList.Name = "miTEditPlayerList"
        Me.miTEditPlayerList.Size = New System.Drawing.Size(252, 22)
        Me.miTEditPlayerList.Text = "プレイヤーリストの編集(&P)..."
        '
        'miTSep1
        '
        Me.miTSep1.Name = "miTSep1"
        Me.miTSep1.Size = New System.Drawing.Size(249, 6)
        '
        'miTEditEventData
        '
        Me.miTEditEventData.Name = "miTEditEventData"
        Me.miTEditEventData.Size = New System.Drawing.Size(252, 22)
        Me.miTEditEventData.Text = "イベントデータの編集(&E)..."
        '
        'miTSep2
        '
        Me.miTSep2.Name = "miTSep2"
        Me.miTSep2.Size = New System.Drawing.Size(249, 6)
        '
        'miTConfig
        '
        Me.miTConfig.Name = "miTConfig"
        Me.miTConfig.Size = New System.Drawing.Size(252, 22)
        Me.miTConfig.Text = "ChangePlayerNameの設定(&S)..."
        '
        'miHelp
        '
        Me.miHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miHSupport, Me.miHSep1, Me.miHAboutBox})
        Me.miHelp.Name = "miHelp"
        Me.miHelp.Size = New System.Drawing.Size(67, 20)
        Me.miHelp.Text = "ヘルプ(&H)"
        '
        'miHSupport
        '
        Me.miHSupport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miHAmazon, Me.miHYouTubeChannel})
        Me.miHSupport.Name = "miHSupport"
        Me.miHSupport.Size = New System.Drawing.Size(173, 22)
        Me.miHSupport.Text = "支援する(&H)"
        '
        'miHAmazon
        '
        Me.miHAmazon.Name = "miHAmazon"
        Me.miHAmazon.Size = New System.Drawing.Size(204, 22)
        Me.miHAmazon.Text = "Amazonほしい物リスト(&A)"
        '
        'miHYouTubeChannel
        '
        Me.miHYouTubeChannel.Name = "miHYouTubeChannel"
        Me.miHYouTubeChannel.Size = New System.Drawing.Size(204, 22)
        Me.miHYouTubeChannel.Text = "YouTubeチャンネル(&C)"
        '
        'miHSep1
        '
        Me.miHSep1.Name = "miHSep1"
        Me.miHSep1.Size = New System.Drawing.Size(170, 6)
        '
        'miHAboutBox
        '
        Me.miHAboutBox.Name = "miHAboutBox"
        Me.miHAboutBox.Size = New System.Drawing.Size(173, 22)
        Me.miHAboutBox.Text = "バージョン情報(&A)..."
        '
        'sMain
        '
        Me.sMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slblMessage, Me.slblCount})
        Me.sMain.Location = New System.Drawing.Point(0, 417)
        Me.sMain.Name = "sMain"
        Me.sMain.Size = New System.Drawing.Size(464, 24)
        Me.sMain.TabIndex = 2
        Me.sMain.Text = "StatusStrip1"
        '
        'slblMessage
        '
        Me.slblMessage.Name = "slblMessage"
        Me.slblMessage.Size = New System.Drawing.Size(425, 19)
        Me.slblMessage.Spring = True
        Me.slblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'slblCount
        '
        Me.slblCount.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.slblCount.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.slblCount.Name = "slblCount"
        Me.slblCount.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.slblCount.Size = New System.Drawing.Size(24, 19)
        Me.slblCount.Text = "0"
        '
        'pnlContents
        '
        Me.pnlContents.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContents.Controls.Add(Me.st)
        Me.pnlContents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContents.Location = New System.Drawing.Point(0, 24)
        Me.pnlContents.Name = "pnlContents"
        Me.pnlContents.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlContents.Size = New System.Drawing.Size(464, 393)
        Me.pnlContents.TabIndex = 4
        '
        'timChecker
        '
        '
        'st
        '
        Me.st.Dock = System.Windows.Forms.DockStyle.Fill
        Me.st.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.st.Location = New System.Drawing.Point(4, 4)
        Me.st.Name = "st"
        Me.st.PlayerNumberVisible = True
        Me.st.Size = New System.Drawing.Size(452, 381)
        Me.st.TabIndex = 3
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 441)
        Me.Controls.Add(Me.pnlContents)
        Me.Controls.Add(Me.sMain)
        Me.Controls.Add(Me.mMain)
        Me.Name = "frmMain"
        Me.Text = "プレイヤー名変更ツール"
        Me.mMain.ResumeLayout(False)
        Me.mMain.PerformLayout()
        Me.sMain.ResumeLayout(False)
        Me.sMain.PerformLayout()
        Me.pnlContents.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mMain As System.Windows.Forms.MenuStrip
    Friend WithEvents miFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miFSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miFExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miOperation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miVisible As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miVSepView2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miVStatusBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTEditPlayerList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTEditEventData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miTConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHAboutBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFSaveFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFSaveAsFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sMain As System.Windows.Forms.StatusStrip
    Friend WithEvents slblMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents slblCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents miFNewFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents st As SelectorTable
    Friend WithEvents pnlContents As System.Windows.Forms.Panel
    Friend WithEvents miFSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miVPlayerNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents timChecker As System.Windows.Forms.Timer
    Friend WithEvents miFRecentFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miVShowAllViewForms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miVSepView1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miVHideAllViewForms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHAmazon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miHYouTubeChannel As System.Windows.Forms.ToolStripMenuItem

End Class
