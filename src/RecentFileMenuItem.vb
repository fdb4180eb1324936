' Menu entry for one recent file: its text is a mnemonic number followed by the path, and a click
' asks the main form to open that path.
Option Strict On

''' <summary>
''' ｎ番目に最近使ったファイルのファイルパスを表すメニューです。
''' </summary>
Public Class RecentFileMenuItem
    Inherits ToolStripMenuItem

    ''' <summary>アプリケーションのメインフォームを取得します。</summary>
    Private mMainForm As frmMain

    ''' <summary>メニュー項目が表しているファイルパス</summary>
    Private mRecentFilePath As String

    ''' <summary>
    ''' 新しいインスタンスを生成します。
    ''' </summary>
    ''' <param name="mainForm">アプリケーションのメインフォームを取得します。</param>
    ''' <param name="no"></param>
    ''' <param name="recentFilePath">メニュー項目が表しているファイルパスを指定します。</param>
    Public Sub New(ByVal mainForm As frmMain, ByVal no As Integer, ByVal recentFilePath As String)

        '処理を行う
        Dim menuText As String
        Try
            ' With no = 3, the text is "&3 " followed by the Common.GetRelPath result with &
            ' doubled, so the 3 key selects it. If building the text throws, the entry keeps an
            ' empty text but still opens the file when clicked.
            menuText = String.Format("&{0} {1}", no, Common.GetRelPath(recentFilePath).Replace("&", "&&"))
        Catch ex As Exception
            menuText = ""
        End Try
        Me.Text = menuText

        '各プロパティを初期化する
        mMainForm = mainForm
        mRecentFilePath = recentFilePath

    End Sub

    ''' <summary>Click イベントが発生した時に呼び出されます。</summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnClick(e As EventArgs)

        MyBase.OnClick(e)

        ' 処理を行う
        mMainForm.OpenFile(mRecentFilePath, True)

    End Sub

End Class
