' Edits one view item in a dialog built on frmBase. The constructor stores the item plus the VID
' list, font names and default folder, and InitControls fills the combos from them. DataView
' copies the item into the controls, and DataCheck insists on a name. DataSave then builds a new
' item of the chosen type from the controls and puts it in mViewItem. The type combo decides which
' of three group boxes is visible, and the condition checkbox enables or disables the condition
' controls.
Imports System.Drawing

Public Class frmViewItemEdit
    Inherits frmBase

    Private mViewItem As CViewItem
    ''' <summary>
    ''' Once DataSave has run, this returns the new instance built from the controls, not the object
    ''' given to the constructor, so callers must read the result back here.
    ''' </summary>
    Public Property ViewItem() As CViewItem
        Get
            Return mViewItem
        End Get
        Set(ByVal value As CViewItem)
            mViewItem = value
        End Set
    End Property

    Private mVidList As List(Of String)                 'VID一覧
    Private mFontNameList As List(Of String)            'フォント名一覧
    Private mDefaultFolderPath As String                'デフォルトのファイル参照先

    Public Sub New(ByVal viewItem As CViewItem, ByVal vidList As List(Of String), ByVal fontNameList As List(Of String), ByVal defaultFolderPath As String)
        InitializeComponent()

        mViewItem = viewItem
        mVidList = vidList
        mFontNameList = fontNameList
        mDefaultFolderPath = defaultFolderPath
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        'コントロール初期化
        InitComboBox(cboCondition1, mVidList, True)
        InitComboBox(cboCondition2, mVidList, True)
        InitConditionTypeComboBox(cboConditionType)
        ' The item type combo lists the enum's names; DataView selects by ToString and DataSave
        ' parses the text back with GetItemType.
        InitComboBox(cboItemType, GetType(CViewItem.EViewItemType), False)
        InitComboBox(cboTextText, mVidList, True)
        InitComboBox(cboTextFileFileName, mVidList, True)
        InitComboBox(cboImageFileFileName, mVidList, True)
        InitComboBox(cboImageFileLayout, GetType(System.Windows.Forms.ImageLayout), False)
        ucTextTextSet.InitControls(mFontNameList)
        ucTextFileTextSet.InitControls(mFontNameList)
        '既定のファイルパスをセット
        ucTextFileFolderPath.FolderPath = mDefaultFolderPath
        ' Both folder pickers start at the default folder; DataView overwrites them when the item
        ' carries its own path.
        ucImageFileFolderPath.FolderPath = mDefaultFolderPath
    End Sub

    Protected Overrides Sub DataView()
        MyBase.DataView()

        With mViewItem
            chkUse.Checked = .Use
            txtName.Text = .Name
            SetNumericUpDownValue(numLocationX, .Location.X)
            SetNumericUpDownValue(numLocationY, .Location.Y)
            SetNumericUpDownValue(numSizeW, .Size.Width)
            SetNumericUpDownValue(numSizeH, .Size.Height)

            SetComboBoxValue(cboItemType, .ItemType.ToString)
            chkUseCondition.Checked = .UseCondition
            cboCondition1.Text = .Condition1
            cboCondition2.Text = .Condition2
            SetConditionTypeComboBoxValue(cboConditionType, .ConditionType)
            cbBorderColor.Color = .BorderColor
            cbBackColor.Color = .BackColor

            SetNumericUpDownValue(numPaddingT, .Padding.Top)
            SetNumericUpDownValue(numPaddingB, .Padding.Bottom)
            SetNumericUpDownValue(numPaddingL, .Padding.Left)
            SetNumericUpDownValue(numPaddingR, .Padding.Right)
        End With

        ' The item's folder and file name go to both the text-file and image-file controls, so
        ' switching the type combo keeps the same path.
        If TypeOf mViewItem Is IVidFilePathSet Then
            With CType(mViewItem, IVidFilePathSet)
                ucTextFileFolderPath.FolderPath = .VidFilePathSet.FolderPath
                cboTextFileFileName.Text = .VidFilePathSet.VidFileName
                ucImageFileFolderPath.FolderPath = .VidFilePathSet.FolderPath
                cboImageFileFileName.Text = .VidFilePathSet.VidFileName
            End With
        End If
        ' Both text-setting controls receive the same values, so switching between Text and
        ' TextFile keeps the text settings.
        If TypeOf mViewItem Is IViewItemText Then
            'テキスト
            ucTextTextSet.SetViewItemText(CType(mViewItem, IViewItemText))
            ucTextFileTextSet.SetViewItemText(CType(mViewItem, IViewItemText))
        End If

        ' Only type-specific fields remain; a TextFile item needs nothing more because its path
        ' and text settings were loaded above.
        Select Case mViewItem.ItemType
            Case CViewItem.EViewItemType.Text
                With CType(mViewItem, CViewTextItem)
                    cboTextText.Text = .Text
                End With
            Case CViewItem.EViewItemType.TextFile
                '取得過程で情報は取得済み
            Case CViewItem.EViewItemType.ImageFile
                With CType(mViewItem, CViewImageFileItem)
                    SetComboBoxValue(cboImageFileLayout, .ImageLayout.ToString)
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Returns an empty string when the input is acceptable, otherwise a message; the name check
    ''' runs before the base class checks.
    ''' </summary>
    Protected Overrides Function DataCheck() As String

        Dim msg As String = ""

        If msg.Length = 0 Then
            msg = CheckRequiredControl(txtName, lblName.Text)
        End If

        If msg.Length > 0 Then
            Return msg
        End If

        Return MyBase.DataCheck()
    End Function

    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        ' Combo text that does not parse falls back to the Text type, the same fallback
        ' cboItemType_SelectedIndexChanged uses to pick the visible group.
        Dim itemType As CViewItem.EViewItemType = CViewItem.GetItemType(cboItemType.Text, CViewItem.EViewItemType.Text)

        '新しいインスタンスを作成する
        Dim newViewItem As CViewItem
        ' A new object is created because the class depends on the chosen type, e.g. changing Text
        ' to ImageFile needs a CViewImageFileItem; only the values the dialog shows end up in the
        ' new item.
        Select Case itemType
            Case CViewItem.EViewItemType.TextFile
                Dim textFileItem As New CViewTextFileItem
                With textFileItem
                    .VidFilePathSet.FolderPath = ucTextFileFolderPath.FolderPath
                    .VidFilePathSet.VidFileName = cboTextFileFileName.Text
                End With
                ucTextFileTextSet.GetViewItemText(textFileItem)
                newViewItem = textFileItem
            Case CViewItem.EViewItemType.ImageFile
                Dim imageFileItem As New CViewImageFileItem
                With imageFileItem
                    .VidFilePathSet.FolderPath = ucImageFileFolderPath.FolderPath
                    .VidFilePathSet.VidFileName = cboImageFileFileName.Text
                    ' Layout text that does not parse gives ImageLayout.None.
                    .ImageLayout = GetImageLayout(cboImageFileLayout.Text, ImageLayout.None)
                End With
                newViewItem = imageFileItem
            Case Else
                Dim textItem As New CViewTextItem
                With textItem
                    .Text = cboTextText.Text
                End With
                ucTextTextSet.GetViewItemText(textItem)
                newViewItem = textItem
        End Select

        With newViewItem
            .Use = chkUse.Checked
            ' The name is trimmed, matching the trimmed-length test that colours txtName.
            .Name = txtName.Text.Trim
            ' CInt rounds the Decimal Value to the nearest integer with ties to even, e.g. 2.5
            ' becomes 2 and 3.5 becomes 4.
            .Location = New Point(CInt(numLocationX.Value), CInt(numLocationY.Value))
            .Size = New Size(CInt(numSizeW.Value), CInt(numSizeH.Value))
            ' The Padding constructor takes left, top, right, bottom, a different order from the
            ' top, bottom, left, right order DataView reads them in.
            .Padding = New Padding(CInt(numPaddingL.Value), CInt(numPaddingT.Value), CInt(numPaddingR.Value), CInt(numPaddingB.Value))

            .UseCondition = chkUseCondition.Checked
            .Condition1 = cboCondition1.Text
            .Condition2 = cboCondition2.Text
            .ConditionType = GetConditionTypeComboBoxValue(cboConditionType)
            .BorderColor = cbBorderColor.Color
            .BackColor = cbBackColor.Color
        End With

        mViewItem = newViewItem
    End Sub

    ''' <summary>
    ''' Fills the combo with the display text of every EConditionType value, in the order
    ''' Enum.GetValues returns them (ascending value).
    ''' </summary>
    Private Sub InitConditionTypeComboBox(ByVal cbo As ComboBox)

        Dim dataList As New List(Of String)

        Dim conditionType As CViewItem.EConditionType
        For Each conditionType In [Enum].GetValues(GetType(CViewItem.EConditionType))
            dataList.Add(CViewItem.GetConditionTypeText(conditionType))
        Next

        InitComboBox(cbo, dataList, False)
    End Sub

    Private Sub SetConditionTypeComboBoxValue(ByVal cbo As ComboBox, ByVal conditionType As CViewItem.EConditionType)
        Dim value As String = CViewItem.GetConditionTypeText(conditionType)
        SetComboBoxValue(cbo, value)
    End Sub

    ''' <summary>
    ''' 選択された表示条件取得
    ''' </summary>
    Private Function GetConditionTypeComboBoxValue(ByVal cbo As ComboBox) As CViewItem.EConditionType
        ' Maps the shown text back to the enum by comparing it with each value's display text; the
        ' first match wins and no match gives Match.
        For Each enumConditionType As CViewItem.EConditionType In [Enum].GetValues(GetType(CViewItem.EConditionType))
            Dim value As String = CViewItem.GetConditionTypeText(enumConditionType)
            If cbo.Text = value Then
                Return enumConditionType
            End If
        Next

        'デフォルト
        Return CViewItem.EConditionType.Match
    End Function

    Private Sub cboItemType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItemType.SelectedIndexChanged
        Dim itemType As CViewItem.EViewItemType = CViewItem.GetItemType(cboItemType.Text, CViewItem.EViewItemType.Text)
        ' Exactly one group is visible at a time, and text that does not parse shows the Text
        ' group.
        grpText.Visible = (itemType = CViewItem.EViewItemType.Text)
        grpTextFile.Visible = (itemType = CViewItem.EViewItemType.TextFile)
        grpImageFile.Visible = (itemType = CViewItem.EViewItemType.ImageFile)
    End Sub

    Private Sub chkUseCondition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseCondition.CheckedChanged
        Dim enabled As Boolean = chkUseCondition.Checked
        cboCondition1.Enabled = enabled
        cboCondition2.Enabled = enabled
        cboConditionType.Enabled = enabled
        ' IIf evaluates both colours and returns Object, so the result has to be cast back to
        ' Color.
        lblConditionSep1.ForeColor = CType(IIf(enabled, SystemColors.ControlText, SystemColors.GrayText), Color)
        lblConditionSep2.ForeColor = CType(IIf(enabled, SystemColors.ControlText, SystemColors.GrayText), Color)
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim ctrl As Control = CType(sender, Control)
        Dim result As Boolean = (ctrl.Text.Trim.Length > 0)
        ' A name that is empty or only whitespace gets the configured alert background, the same
        ' rule DataCheck enforces on save.
        ctrl.BackColor = CType(IIf(result, SystemColors.Window, App.Config.Others.AlertBackColor), Color)
    End Sub

    Private Sub btnTextText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextText.Click
        ' The Using block disposes the editor dialog, and the combo text is replaced only when the
        ' user confirms with OK.
        Using f As New frmTextEdit(cboTextText.Text)
            Dim result As DialogResult = f.ShowDialog(Me)

            If result = DialogResult.OK Then
                cboTextText.Text = f.Value
            End If
        End Using
    End Sub

    Private Sub btnTextFileFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextFileFileName.Click
        Dim folderPath As String = ucTextFileFolderPath.GetFolderPath
        ' With no folder set, the application directory is used, e.g. folder C:\data and file
        ' a.txt give the starting path C:\data\a.txt; an empty file name leaves a trailing
        ' backslash.
        If folderPath.Length = 0 Then
            folderPath = My.Application.Info.DirectoryPath
        End If
        Dim defaultPath As String = String.Format("{0}\{1}", folderPath, cboTextFileFileName.Text)
        Dim filePath As String = GetOpenTextFilePath(Me, defaultPath)
        ' A non-empty result is split into folder and file name, e.g. C:\data\a.txt puts C:\data
        ' into the folder picker and a.txt into the combo; an empty result changes nothing.
        If filePath.Length > 0 Then
            '選択されたフォルダセット
            folderPath = System.IO.Path.GetDirectoryName(filePath)
            Dim fileName As String = System.IO.Path.GetFileName(filePath)
            ucTextFileFolderPath.FolderPath = folderPath
            cboTextFileFileName.Text = fileName
        End If
    End Sub

    Private Sub btnImageFileFileName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImageFileFileName.Click
        Dim folderPath As String = ucImageFileFolderPath.GetFolderPath
        ' Same fallback and path building as the text-file button, but for the image picker and
        ' image combos.
        If folderPath.Length = 0 Then
            folderPath = My.Application.Info.DirectoryPath
        End If
        Dim defaultPath As String = String.Format("{0}\{1}", folderPath, cboImageFileFileName.Text)
        Dim filePath As String = GetOpenImageFilePath(Me, defaultPath)
        If filePath.Length > 0 Then
            '選択されたフォルダセット
            folderPath = System.IO.Path.GetDirectoryName(filePath)
            Dim fileName As String = System.IO.Path.GetFileName(filePath)
            ucImageFileFolderPath.FolderPath = folderPath
            cboImageFileFileName.Text = fileName
        End If
    End Sub

    Private Sub btnBorderColorClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorderColorClear.Click
        cbBorderColor.ClearColor()
    End Sub

    Private Sub btnBackColorClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackColorClear.Click
        cbBackColor.ClearColor()
    End Sub
End Class
