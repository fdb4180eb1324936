' Edits a single output item in a dialog built on frmBase's InitControls, DataView, DataCheck and
' DataSave hooks. The constructor stores the item, a list of candidate values and a default
' folder, which fill the combo boxes and the folder picker. DataView copies the item into the
' controls, and DataCheck requires a non-blank name. DataSave does not change the passed-in
' object: it builds a new item from the controls and stores it in mOutputItem, so OutputItem then
' returns that new object.
Option Explicit On


Partial Public Class frmOutputItemEdit
    Inherits frmBase

    Private mOutputItem As COutputItem
    Private mVidList As List(Of String)
    Private mDefaultFolderPath As String

    Public Property OutputItem() As COutputItem
        Get
            Return mOutputItem
        End Get
        Set(ByVal value As COutputItem)
            mOutputItem = value
        End Set
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal outputItem As COutputItem, ByVal vidList As List(Of String), ByVal defaultFolderPath As String)
        InitializeComponent()
        mOutputItem = outputItem
        mVidList = vidList
        mDefaultFolderPath = defaultFolderPath
    End Sub

    ''' <summary>
    ''' 初期化
    ''' </summary>
    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        ' コントロール初期化

        ' 出力項目種類
        Common.InitComboBox(cboItemType, GetType(COutputItem.EOutputItemType), False)

        ' テキストファイル保存
        Common.InitComboBox(cboTextFileFileName, Me.mVidList, True)
        Common.InitComboBox(cboTextFileText, Me.mVidList, True)
        ' The default folder goes in first; for text-file items DataView assigns this control
        ' again from the item's own folder.
        ucTextFileFolderPath.FolderPath = Me.mDefaultFolderPath
    End Sub

    ''' <summary>
    ''' データの表示
    ''' </summary>
    Protected Overrides Sub DataView()
        MyBase.DataView()

        With mOutputItem
            ' 使用する
            chkUse.Checked = .Use

            ' 出力名
            txtName.Text = .Name

            ' 種類
            Common.SetComboBoxValue(cboItemType, .ItemType.ToString())
        End With

        ' Only the TextFile case fills the text-file controls. For any other type they keep their
        ' InitControls values. The DirectCast requires a TextFile item to actually be a
        ' COutputTextFileItem.
        Select Case Me.mOutputItem.ItemType
            Case COutputItem.EOutputItemType.TextFile
                ' テキストファイル保存
                With DirectCast(Me.mOutputItem, COutputTextFileItem)
                    ucTextFileFolderPath.FolderPath = .VidFilePathSet.FolderPath
                    cboTextFileFileName.Text = .VidFilePathSet.VidFileName
                    cboTextFileText.Text = .Text
                End With

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' データのチェック
    ''' </summary>
    ''' <returns>エラーメッセージ（空文字のとき正常）</returns>
    Protected Overrides Function DataCheck() As String
        Dim msg As String

        ' 出力名
        msg = "" : If msg.Length = 0 Then msg = Common.CheckRequiredControl(txtName, lblName.Text)
        If msg.Length > 0 Then Return msg

        Return MyBase.DataCheck()
    End Function

    ''' <summary>
    ''' データの保存
    ''' </summary>
    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        Dim itemType As COutputItem.EOutputItemType
        ' TextFile is passed as the fallback type for the combo text.
        itemType = COutputItem.GetItemType(cboItemType.Text, COutputItem.EOutputItemType.TextFile)

        Dim newItem As COutputItem
        ' The only branch is Case Else, so every save produces a COutputTextFileItem, whatever
        ' type is selected.
        Select Case itemType
            Case Else
                ' テキストファイル保存
                Dim textFileItem As New COutputTextFileItem
                With textFileItem
                    .VidFilePathSet.FolderPath = ucTextFileFolderPath.FolderPath
                    .VidFilePathSet.VidFileName = cboTextFileFileName.Text
                    .Text = cboTextFileText.Text
                End With
                newItem = textFileItem
        End Select

        With newItem
            ' 使用する
            .Use = chkUse.Checked

            ' 出力名
            .Name = txtName.Text.Trim()
        End With

        ' The edited item is replaced by the new instance rather than updated in place.
        mOutputItem = newItem
    End Sub

    ''' <summary>
    ''' 出力項目種類変更イベント
    ''' </summary>
    Private Sub cboItemType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItemType.SelectedIndexChanged
        Dim itemType As COutputItem.EOutputItemType
        itemType = COutputItem.GetItemType(cboItemType.Text, COutputItem.EOutputItemType.TextFile)

        ' The text-file group is shown only while the resolved type is TextFile.
        grpTextFile.Visible = (itemType = COutputItem.EOutputItemType.TextFile)
    End Sub

    ''' <summary>
    ''' 色設定
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim ctrl As Control = DirectCast(sender, Control)

        ' A whitespace-only name such as "  " trims to length 0 and gets the alert colour,
        ' matching the blank check in DataCheck.
        Dim f As Boolean = (ctrl.Text.Trim().Length > 0)
        ctrl.BackColor = CType(IIf(f, SystemColors.Window, App.Config.Others.AlertBackColor), System.Drawing.Color)
    End Sub

    Private Sub btnTextFileText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextFileText.Click
        ' The dialog starts from the current text, and its Value is copied back only on OK. Using
        ' disposes the dialog either way.
        Using frm As frmTextEdit = New frmTextEdit(cboTextFileText.Text)
            Dim ret As DialogResult = frm.ShowDialog(Me)
            If ret = Windows.Forms.DialogResult.OK Then
                cboTextFileText.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub btnTextFileFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextFileFileName.Click
        Dim filePath As String

        Dim folderPath As String = ucTextFileFolderPath.GetFolderPath()
        ' For example, folder C:\out and name a.txt become C:\out\a.txt as the initial path for
        ' the save dialog.
        filePath = String.Format("{0}\{1}", folderPath, cboTextFileFileName.Text)

        filePath = Common.GetSaveTextFilePath(Me, filePath)
        ' An empty result is taken as a cancel. Otherwise the chosen path is split back into a
        ' folder and a file name.
        If filePath.Length > 0 Then
            folderPath = System.IO.Path.GetDirectoryName(filePath)
            Dim fileName As String = System.IO.Path.GetFileName(filePath)

            ucTextFileFolderPath.FolderPath = folderPath
            cboTextFileFileName.Text = fileName
        End If
    End Sub

End Class
