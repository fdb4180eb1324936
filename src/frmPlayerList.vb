''' <summary>
''' A form that shows a player manager in an embedded control and loads or saves it as a file. The
''' manager passed to the constructor is pushed into the control by DataView and by a successful
''' load, and read back from the control by DataSave and before each save. Both buttons ask for a
''' path, treat an empty path as a cancel, read the file encoding from the app config, and show any
''' failure in an error message box.
''' </summary>
Public Class frmPlayerList
    Inherits frmBase

    Private mPlayerManager As CPlayerManager
    ''' <summary>
    ''' Path of the last successful load or save, offered as the starting point for the next path
    ''' prompt; empty until one succeeds.
    ''' </summary>
    Private mFilePath As String = ""

    Public Sub New(ByVal playerManager As CPlayerManager)

        InitializeComponent()

        mPlayerManager = playerManager

    End Sub 'New


    ''' <summary>PlayerManagerプロパティ</summary>
    Public ReadOnly Property PlayerManager() As CPlayerManager
        Get
            Return mPlayerManager
        End Get
    End Property

    ''' <summary>
    ''' フォームにデータを核表示するルーチン
    ''' </summary>
    Protected Overrides Sub DataView()
        MyBase.DataView()

        ' データを画面に設定

        Me.ucPlayerManager.SetPlayerManager(mPlayerManager)
    End Sub

    ''' <summary>
    ''' データの相関チェックをするルーチン
    ''' </summary>
    ''' <returns></returns>
    Protected Overrides Function DataCheck() As String
        Return MyBase.DataCheck()
    End Function

    ''' <summary>
    ''' データを保存するルーチン
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        ' データの設定
        mPlayerManager = Me.ucPlayerManager.GetPlayerManager()
    End Sub

    Private Sub btnLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
        ' ファイルパスを取得
        Dim filePath As String = GetLoadPlayerListFilePath(Me, mFilePath)
        ' An empty path means the prompt was cancelled, so nothing is loaded.
        If filePath.Length = 0 Then
            Return
        End If

        Try
            ' ファイルを読み込む
            Dim encoding As System.Text.Encoding = GetEncoding(App.Config.File.PlayerListFileEncoding)
            mPlayerManager.LoadFile(filePath, encoding)

            ' Set only after LoadFile returns, so a failed load keeps the previous path.
            mFilePath = filePath

            ' フォームに反映する
            Me.ucPlayerManager.SetPlayerManager(mPlayerManager)

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, _
                            "読み込みエラー", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveFile.Click
        ' ファイルパスを取得
        Dim filePath As String = GetSavePlayerListFilePath(Me, mFilePath)
        If filePath.Length = 0 Then
            Return
        End If

        Try
            ' ファイルを保存する
            Dim encoding As System.Text.Encoding = GetEncoding(App.Config.File.PlayerListFileEncoding)
            Dim headerFlag As Boolean = App.Config.File.PlayerListFileHeaderFlag
            ' The control's current state is read first so the file holds what is on screen, not
            ' the state from the last load.
            mPlayerManager = Me.ucPlayerManager.GetPlayerManager
            mPlayerManager.SaveFile(filePath, encoding, headerFlag)

            ' Remembered only once SaveFile succeeds.
            mFilePath = filePath

            ' メッセージを表示
            MessageBox.Show(Me, String.Format("{0} に保存しました", System.IO.Path.GetFileName(filePath)), _
                            "保存完了", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, _
                            "保存エラー", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try

    End Sub

End Class
