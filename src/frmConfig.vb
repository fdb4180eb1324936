''' <summary>
''' Dialog for editing a CConfig settings object and the font names offered for the main form.
''' InitControls fills the font combo box, DataView copies each setting group into the controls, and
''' DataSave copies the controls back into the same mConfig. The event handlers keep the controls
''' consistent while the dialog is open: they disable the fixed start-up file path when the last
''' file is reopened, keep the server and client network modes mutually exclusive, and reset the
''' title or font to defaults. Clearing recent files only raises a flag in mConfig.Trigger.
''' </summary>
Public Class frmConfig
    '==========================================================================
    ' 変数
    '==========================================================================
    Private mConfig As CConfig
    ''' <summary>
    ''' Font names supplied by the caller; they become the items of cboMainFormFontName, from which
    ''' DataView and btnMainFormFont_Click select a name.
    ''' </summary>
    Private mFontNameList As List(Of String)

    '==========================================================================
    ' コンストラクタ
    '==========================================================================
    Public Sub New(ByVal config As CConfig, ByVal fontNameList As List(Of String))
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mConfig = config
        mFontNameList = fontNameList

    End Sub

    '----------------------------------------------------------------
    ' コントロール初期化
    '----------------------------------------------------------------
    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        Common.InitComboBox(cboMainFormFontName, mFontNameList, False)

    End Sub

    '----------------------------------------------------------------
    ' データ描画
    '----------------------------------------------------------------
    Protected Overrides Sub DataView()
        MyBase.DataView()
        With mConfig
            With .AppStart
                chkASReadLastFile.Checked = .ReadLastEventDataFile
                ' The path is shown in the form Common.GetRelPath gives, and DataSave stores the
                ' text box contents unchanged, so the path is saved in that shown form.
                txtASEventFilePath.Text = Common.GetRelPath(.EventDataFilePath)
            End With
            With .AppEnd
                chkAEShowExitMessage.Checked = .ShowExitMessage
            End With
            With .Form
                txtMainFormTitle.Text = .MainFormTitle
                Common.SetComboBoxValue(cboMainFormFontName, .MainFormFont.FontFamily.Name)
                Common.SetNumericUpDownValue(numMainFormFontSize, .MainFormFont.Size)
            End With
            With .File
                Common.SetNumericUpDownValue(numRecentFileCount, .RecentFileCount)
                ' Index 1 is used only for "UTF-8"; any other string, known or not, selects index
                ' 0, which DataSave writes back as "Shift_JIS". For example, a stored value of
                ' "EUC-JP" shows as index 0 and is saved as "Shift_JIS".
                Select Case .PlayerListFileEncoding
                    Case "UTF-8"
                        cboPlayerListFileEncoding.SelectedIndex = 1
                    Case Else
                        cboPlayerListFileEncoding.SelectedIndex = 0
                End Select
                chkPlayerListFileHeaderFlag.Checked = .PlayerListFileHeaderFlag
                ' Same two-way mapping as the player list encoding, so any value other than
                ' "UTF-8" becomes "Shift_JIS" after a save.
                Select Case .TextFileEncoding
                    Case "UTF-8"
                        cboTextListFileEncoding.SelectedIndex = 1
                    Case Else
                        cboTextListFileEncoding.SelectedIndex = 0
                End Select
            End With
            With .Network
                ' Setting these flags raises the CheckedChanged handlers below whenever the value
                ' changes. If both ClientFlag and ServerFlag are True, setting ServerFlag unchecks
                ' the client box, so only server mode is shown and DataSave then writes ClientFlag
                ' as False.
                chkNetworkClientFlag.Checked = .ClientFlag
                txtNetworkClientHost.Text = .ClientHost
                txtNetworkClientPort.Text = .ClientPort.ToString
                chkNetworkServerFlag.Checked = .ServerFlag
                txtNetworkServerHost.Text = .ServerHost
                txtNetworkServerPort.Text = .ServerPort.ToString
            End With
            With .Log
                chkLogUseFileLog.Checked = .UseFileLog
                chkLogUseValueLog.Checked = .UseValueLog
                chkLogUseOperationLog.Checked = .UseOperationLog
                chkLogUseNetworkLog.Checked = .UseNetworkLog
                chkLogFileFlag.Checked = .LogFileFlag
                ' The caption includes the log file name; with LogFileName "app.log" it reads
                ' "ログをファイルに出力する（app.log）".
                chkLogFileFlag.Text = String.Format("ログをファイルに出力する（{0}）", .LogFileName)
            End With
            With .Safety
                chkHotKeyFlag.Checked = .HotKeyFlag
                Common.SetNumericUpDownValue(numViewLoopLimit, .ViewLoopLimit)
                chkOutputFlag.Checked = .OutputFlag
                chkOutputAnyExtension.Checked = .OutputAnyExtension
            End With
            With .Others
                chkMenuItemOpenFolder.Checked = .MenuItemOpenFolder
            End With
        End With
    End Sub

    '----------------------------------------------------------------
    ' データ保存
    '----------------------------------------------------------------
    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        With mConfig

            ' 起動時
            With .AppStart
                .ReadLastEventDataFile = chkASReadLastFile.Checked
                .EventDataFilePath = txtASEventFilePath.Text
            End With

            ' 終了時
            With .AppEnd
                .ShowExitMessage = chkAEShowExitMessage.Checked
            End With

            ' メイン画面
            With .Form

                .MainFormTitle = txtMainFormTitle.Text

                ' The font is rebuilt only when the name or size differs, so a save with the same
                ' name and size (for example size 9 both times) keeps the existing Font object.
                Dim fontName As String = Common.GetComboBoxValue(cboMainFormFontName)
                ' The NumericUpDown value is a Decimal and is converted to Single here.
                Dim fontSize As Single = numMainFormFontSize.Value
                If .MainFormFont.FontFamily.Name <> fontName OrElse .MainFormFont.Size <> fontSize Then
                    .MainFormFont = New Font(fontName, fontSize)
                End If

            End With

            ' ファイル
            With .File

                ' 履歴表示数
                .RecentFileCount = numRecentFileCount.Value

                ' プレイヤーリストファイル文字コード
                Select Case cboPlayerListFileEncoding.SelectedIndex
                    ' Only index 1 maps to "UTF-8"; every other index, including -1 for no
                    ' selection, stores "Shift_JIS".
                    Case 1 : .PlayerListFileEncoding = "UTF-8"
                    Case Else : .PlayerListFileEncoding = "Shift_JIS"
                End Select

                ' プレイヤーリストファイルヘッダ行フラグ
                .PlayerListFileHeaderFlag = chkPlayerListFileHeaderFlag.Checked

                ' テキストファイル文字コード
                Select Case cboTextListFileEncoding.SelectedIndex
                    Case 1 : .TextFileEncoding = "UTF-8"
                    Case Else : .TextFileEncoding = "Shift_JIS"
                End Select

            End With

            ' ネットワーク
            With .Network

                ' サーバー
                .ServerFlag = chkNetworkServerFlag.Checked
                .ServerHost = txtNetworkServerHost.Text
                ' Val reads the leading numeric part of the text: "8080x" gives 8080, and empty or
                ' non-numeric text gives 0. The resulting Double is then converted to the port
                ' property's type.
                .ServerPort = Val(txtNetworkServerPort.Text)

                ' クライアント
                .ClientFlag = chkNetworkClientFlag.Checked
                .ClientHost = txtNetworkClientHost.Text
                .ClientPort = Val(txtNetworkClientPort.Text)

            End With

            ' ログ
            With .Log
                .UseFileLog = chkLogUseFileLog.Checked
                .UseValueLog = chkLogUseValueLog.Checked
                .UseOperationLog = chkLogUseOperationLog.Checked
                .UseNetworkLog = chkLogUseNetworkLog.Checked
                .LogFileFlag = chkLogFileFlag.Checked
            End With

            ' 安全
            With .Safety
                .HotKeyFlag = chkHotKeyFlag.Checked
                ' Decimal from the NumericUpDown, implicitly converted to the property's type.
                .ViewLoopLimit = numViewLoopLimit.Value
                .OutputFlag = chkOutputFlag.Checked
                .OutputAnyExtension = chkOutputAnyExtension.Checked
            End With

            ' その他
            With .Others
                .MenuItemOpenFolder = chkMenuItemOpenFolder.Checked
            End With

        End With
    End Sub

    '==========================================================================
    ' コントロールイベント
    '==========================================================================
    Private Sub chkASReadLastFile_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkASReadLastFile.CheckedChanged
        ' When the last event data file is reopened at start-up, the fixed path and its buttons
        ' are disabled. The path text is kept, and DataSave still writes it.
        Dim flg = chkASReadLastFile.Checked
        txtASEventFilePath.Enabled = Not flg
        btnASEventFilePath.Enabled = Not flg
        btnASEventFilePathClear.Enabled = Not flg
    End Sub

    Private Sub btnASEventFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnASEventFilePath.Click
        Dim newFilePath As String

        newFilePath = txtASEventFilePath.Text
        ' The current text is passed as the starting path. An empty result is taken as a cancelled
        ' selection, so the existing text stays.
        newFilePath = Common.GetLoadEventDataFilePath(Me, newFilePath, False)
        If newFilePath.Length > 0 Then
            txtASEventFilePath.Text = Common.GetRelPath(newFilePath)
        End If
    End Sub

    Private Sub btnASEventFilePathClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnASEventFilePathClear.Click
        txtASEventFilePath.Clear()
    End Sub

    Private Sub btnMainFormTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainFormTitle.Click
        ' Only the text box is reset; mConfig changes only when DataSave runs.
        txtMainFormTitle.Text = CConfig.DEFAULT_MAIN_FORM_TITLE
    End Sub

    Private Sub btnMainFormFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainFormFont.Click
        ' Resets the combo box and size control to the common defaults; the Font in mConfig is
        ' rebuilt only by DataSave.
        Common.SetComboBoxValue(cboMainFormFontName, Common.DEFAULT_FONT_NAME)
        Common.SetNumericUpDownValue(numMainFormFontSize, Common.DEFAULT_FONT_SIZE)
    End Sub

    Private Sub btnRecentFileClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRecentFileClear.Click
        Dim msg As String
        msg = "最近使ったファイルをクリアしますか？"
        ' Button2 makes Cancel the default button, so pressing Enter does not clear the list.
        Dim ret As DialogResult = MessageBox.Show(Me, msg, _
                                     App.ProductName, MessageBoxButtons.OKCancel, _
                                     MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If ret = Windows.Forms.DialogResult.OK Then
            ' The recent file list is not touched here; only the flag in mConfig.Trigger is set.
            mConfig.Trigger.ClearRecentFilesFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Server and client modes exclude each other. Checking the server unchecks the client, which
    ''' runs the client handler and disables the client host and port. Because the client box is
    ''' then unchecked, that handler does not touch the server box, so the two handlers do not loop.
    ''' Both boxes may be left unchecked.
    ''' </summary>
    Private Sub chkNetworkServerFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNetworkServerFlag.CheckedChanged
        Dim flg As Boolean = chkNetworkServerFlag.Checked
        txtNetworkServerHost.Enabled = flg
        txtNetworkServerPort.Enabled = flg
        If flg Then
            chkNetworkClientFlag.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the server handler: checking the client unchecks the server and disables the
    ''' server host and port through that handler.
    ''' </summary>
    Private Sub chkNetworkClientFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNetworkClientFlag.CheckedChanged
        Dim flg As Boolean = chkNetworkClientFlag.Checked
        txtNetworkClientHost.Enabled = flg
        txtNetworkClientPort.Enabled = flg
        If flg Then
            chkNetworkServerFlag.Checked = False
        End If
    End Sub

End Class
