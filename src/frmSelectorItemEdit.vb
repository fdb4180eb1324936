''' <summary>
''' Edits one selector item in a dialog. The item given to the constructor is copied into the
''' controls by DataView, checked by DataCheck, and rebuilt from the controls by DataSave, which
''' exposes the result through SelectorItem. The item type combo decides both which settings group
''' is shown and which subclass DataSave creates, so the old object's type-specific values are not
''' carried over when the type is changed. Change handlers give live feedback: the ID and Name boxes
''' turn the alert colour while invalid, and the number Min, Max and initial-value controls keep
''' their ranges consistent with each other.
''' </summary>
Public Class frmSelectorItemEdit
    Inherits frmBase

    ''' <summary>
    ''' Holds the item being edited. After DataSave it refers to a newly built object, not to the
    ''' one passed in.
    ''' </summary>
    Private mSelectorItem As CSelectorItem
    Public Property SelectorItem() As CSelectorItem
        Get
            Return mSelectorItem
        End Get
        Set(ByVal Value As CSelectorItem)
            mSelectorItem = Value
        End Set
    End Property

    ''' <summary>
    ''' Controls are created before the item is stored. DataView reads mSelectorItem with no Nothing
    ''' check, so a Nothing item fails there.
    ''' </summary>
    Public Sub New(ByVal selectorItem As CSelectorItem)
        Call MyBase.New()
        Call Me.InitializeComponent()
        Me.mSelectorItem = selectorItem
    End Sub
    'セットアップ
    Protected Overrides Sub InitControls()
        Call MyBase.InitControls()
        ' The combo lists the enum members. DataView selects one by its enum name, and DataSave
        ' and the type-change handler read that name back.
        Call Common.InitComboBox(Me.cboItemType, GetType(CSelectorItem.ESelectorItemType), False)
        Call Common.InitComboBox(Me.cboLabelHeightType, GetType(CSelectorItem.ESelectorItemType), False)
    End Sub
    'データセット
    Protected Overrides Sub DataView()
        Call MyBase.DataView()
        With Me.mSelectorItem
            Me.chkUse.Checked = .Use
            Me.txtID.Text = .ID
            Me.txtName.Text = .Name
            Call Common.SetComboBoxValue(Me.cboItemType, .ItemType.ToString)
        End With
        ' Each DirectCast requires the runtime class to match ItemType. For example, a Switch
        ' ItemType on an object that is not a CSelectorSwitchItem throws InvalidCastException.
        Select Case Me.mSelectorItem.ItemType
            Case CSelectorItem.ESelectorItemType.Switch
                With DirectCast(Me.mSelectorItem, CSelectorSwitchItem)
                    Me.cbSwitchOnBackColor.Color = .OnBackColor
                    Me.cbSwitchOnForeColor.Color = .OnForeColor
                    Me.cbSwitchOffBackColor.Color = .OffBackColor
                    Me.cbSwitchOffForeColor.Color = .OffForeColor
                    Me.ucSwitchTextList.SetTextList(.TextList, App.Config.File.GetTextListFileEncoding)
                End With
            Case CSelectorItem.ESelectorItemType.List
                With DirectCast(Me.mSelectorItem, CSelectorListItem)
                    Me.chkListSelectOnly.Checked = .SelectOnly
                    Me.chkListGroupFilter.Checked = .GroupFilterFlag
                    Me.ucListTextList.SetTextList(.TextList, App.Config.File.GetTextListFileEncoding)
                End With
            Case CSelectorItem.ESelectorItemType.Number
                With DirectCast(Me.mSelectorItem, CSelectorNumberItem)
                    Call Common.SetNumericUpDownValue(Me.numNumberMin, .Min)
                    Call Common.SetNumericUpDownValue(Me.numNumberMax, .Max)
                    Call Common.SetNumericUpDownValue(Me.numNumberInitialValue, .InitialValue)
                    Me.cboNumberFormat.Text = .Format
                End With
            Case CSelectorItem.ESelectorItemType.Text
                With DirectCast(Me.mSelectorItem, CSelectorTextItem)
                    Me.chkTextUseEditButton.Checked = .UseEditButton
                End With
            Case CSelectorItem.ESelectorItemType.TextFile
                With DirectCast(Me.mSelectorItem, CSelectorTextFileItem)
                    Me.ucTextFileFolderPath.FolderPath = .VidFilePathSet.FolderPath
                    Me.cboTextFileFileName.Text = .VidFilePathSet.VidFileName
                    Me.chkTextFileUseOpenButton.Checked = .UseOpenButton
                End With
            Case CSelectorItem.ESelectorItemType.Label
                With DirectCast(Me.mSelectorItem, CSelectorLabelItem)
                    Me.txtLabelText.Text = .Text
                    Me.cbLabelBackColor.Color = .BackColor
                    Me.cbLabelForeColor.Color = .ForeColor
                    Call Common.SetComboBoxValue(Me.cboLabelHeightType, .HeightType.ToString)
                End With
        End Select
    End Sub
    'データチェック
    Protected Overrides Function DataCheck() As String
        Dim rtn As String
        rtn = ""
        ' Checks run as a chain that stops at the first failure, in this order: ID present, ID
        ' format, Name present. Only the first message is returned. The base check runs only when
        ' all three pass.
        If rtn.Length = 0 Then rtn = Common.CheckRequiredControl(Me.txtID, Me.lblID.Text)
        If rtn.Length = 0 Then rtn = Common.CheckIDControl(Me.txtID, Me.lblID.Text)
        If rtn.Length = 0 Then rtn = Common.CheckRequiredControl(Me.txtName, Me.lblName.Text)
        If rtn.Length > 0 Then Return rtn
        Return MyBase.DataCheck()
    End Function
    'データセーブ
    Protected Overrides Sub DataSave()
        Call MyBase.DataSave()
        Dim t As CSelectorItem.ESelectorItemType
        ' A combo value that is not a recognised type name falls back to Label, which matches the
        ' Case Else branch below.
        t = CSelectorItem.GetSelectorItemType(Common.GetComboBoxValue(Me.cboItemType), CSelectorItem.ESelectorItemType.Label)
        Dim o As CSelectorItem
        Select Case t
            Case CSelectorItem.ESelectorItemType.Switch
                Dim oo As New CSelectorSwitchItem
                With oo
                    .OnBackColor = Me.cbSwitchOnBackColor.Color
                    .OnForeColor = Me.cbSwitchOnForeColor.Color
                    .OffBackColor = Me.cbSwitchOffBackColor.Color
                    .OffForeColor = Me.cbSwitchOffForeColor.Color
                    .SetTextList(Me.ucSwitchTextList.GetTextList)
                End With
                o = oo
            Case CSelectorItem.ESelectorItemType.List
                Dim oo As New CSelectorListItem
                With oo
                    .SelectOnly = Me.chkListSelectOnly.Checked
                    .GroupFilterFlag = Me.chkListGroupFilter.Checked
                    .SetTextList(Me.ucListTextList.GetTextList)
                End With
                o = oo
            Case CSelectorItem.ESelectorItemType.Number
                Dim oo As New CSelectorNumberItem
                With oo
                    ' CInt rounds the Decimal control value to the nearest Integer, with halves
                    ' going to the even number, so 2.5 becomes 2.
                    .Min = CInt(Me.numNumberMin.Value)
                    .Max = CInt(Me.numNumberMax.Value)
                    .InitialValue = CInt(Me.numNumberInitialValue.Value)
                    .Format = Me.cboNumberFormat.Text
                End With
                o = oo
            Case CSelectorItem.ESelectorItemType.Text
                Dim oo As New CSelectorTextItem
                With oo
                    .UseEditButton = Me.chkTextUseEditButton.Checked
                End With
                o = oo
            Case CSelectorItem.ESelectorItemType.TextFile
                Dim oo As New CSelectorTextFileItem
                With oo
                    .VidFilePathSet.FolderPath = Me.ucTextFileFolderPath.FolderPath
                    .VidFilePathSet.VidFileName = Me.cboTextFileFileName.Text
                    .UseOpenButton = Me.chkTextFileUseOpenButton.Checked
                End With
                o = oo
            Case Else
                Dim oo As New CSelectorLabelItem
                With oo
                    .Text = Me.txtLabelText.Text
                    .BackColor = Me.cbLabelBackColor.Color
                    .ForeColor = Me.cbLabelForeColor.Color
                    .HeightType = CSelectorItem.GetSelectorItemType(Common.GetComboBoxValue(Me.cboLabelHeightType), CSelectorItem.ESelectorItemType.Label)
                End With
                o = oo
        End Select
        ' Common fields are set after the type-specific object exists. ID and Name are trimmed
        ' here, while the TextChanged checks test a trimmed length as well.
        With o
            .Use = Me.chkUse.Checked
            .ID = Me.txtID.Text.Trim
            .Name = Me.txtName.Text.Trim
        End With
        ' The constructor's object is left unchanged. Callers see the edit only through
        ' SelectorItem.
        Me.mSelectorItem = o
    End Sub
    ''' <summary>
    ''' Converts a combo's value by enum name. An undefined name, or an exception such as
    ''' Enum.IsDefined rejecting Nothing, gives Label.
    ''' </summary>
    Private Function GetComboBoxSelectorItemType(ByVal cbo As ComboBox) As CSelectorItem.ESelectorItemType
        Dim v As String = Common.GetComboBoxValue(cbo)
        Try
            If [Enum].IsDefined(GetType(CSelectorItem.ESelectorItemType), v) Then
                Return DirectCast([Enum].Parse(GetType(CSelectorItem.ESelectorItemType), v), CSelectorItem.ESelectorItemType)
            End If
        Catch ex As Exception
        End Try
        Return CSelectorItem.ESelectorItemType.Label
    End Function
    'イベント
    Private Sub cboItemType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItemType.SelectedIndexChanged
        ' Shows exactly one settings group. An unrecognised value shows the Label group, the same
        ' fallback DataSave uses.
        Dim t As CSelectorItem.ESelectorItemType
        t = CSelectorItem.GetSelectorItemType(Common.GetComboBoxValue(Me.cboItemType), CSelectorItem.ESelectorItemType.Label)
        Me.grpLabel.Visible = (t = CSelectorItem.ESelectorItemType.Label)
        Me.grpSwitch.Visible = (t = CSelectorItem.ESelectorItemType.Switch)
        Me.grpList.Visible = (t = CSelectorItem.ESelectorItemType.List)
        Me.grpNumber.Visible = (t = CSelectorItem.ESelectorItemType.Number)
        Me.grpText.Visible = (t = CSelectorItem.ESelectorItemType.Text)
        Me.grpTextFile.Visible = (t = CSelectorItem.ESelectorItemType.TextFile)
    End Sub
    Private Sub txtID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtID.TextChanged
        Dim ctl As Control
        Dim b As Boolean
        ctl = DirectCast(sender, Control)
        ' The box counts as valid only if it is non-blank after trimming and Common.CheckID
        ' accepts the raw text. Otherwise it gets the configured alert background.
        b = (ctl.Text.Trim.Length > 0 AndAlso Common.CheckID(ctl.Text))
        ctl.BackColor = IIf(b, System.Drawing.SystemColors.Window, App.Config.Others.AlertBackColor)
    End Sub
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim ctl As Control
        Dim b As Boolean
        ctl = DirectCast(sender, Control)
        ' Name only needs a non-blank trimmed value.
        b = (ctl.Text.Trim.Length > 0)
        ctl.BackColor = IIf(b, System.Drawing.SystemColors.Window, App.Config.Others.AlertBackColor)
    End Sub
    Private Sub numNumberMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numNumberMin.ValueChanged
        Dim v As Decimal
        v = Me.numNumberMin.Value
        ' Raising Max first fires its ValueChanged handler, which sets InitialValue.Maximum. Only
        ' then is InitialValue.Minimum raised. For example, with Min 0 and Max 10, setting Min to
        ' 15 makes Max 15 and limits the initial value to exactly 15.
        If Me.numNumberMax.Value < v Then Me.numNumberMax.Value = v
        ' NumericUpDown moves its current value up to a new Minimum, so an initial value below the
        ' new minimum is pulled up to it.
        Me.numNumberInitialValue.Minimum = v
    End Sub
    Private Sub numNumberMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numNumberMax.ValueChanged
        Dim v As Decimal
        v = Me.numNumberMax.Value
        ' This mirrors the Min handler. Lowering Max below Min drags Min down with it, which in
        ' turn sets InitialValue.Minimum, before InitialValue.Maximum is set.
        If v < Me.numNumberMin.Value Then Me.numNumberMin.Value = v
        Me.numNumberInitialValue.Maximum = v
    End Sub
    Private Sub btnTextFileFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextFileFileName.Click
        Dim folderPath As String
        Dim filePath As String
        folderPath = Me.ucTextFileFolderPath.GetFolderPath
        ' Builds the starting path for the open dialog from the current folder and file name,
        ' joined with a backslash.
        filePath = String.Format("{0}\{1}", folderPath, Me.cboTextFileFileName.Text)
        filePath = Common.GetOpenTextFilePath(Me, filePath)
        ' An empty result is treated as no selection and leaves both controls untouched. Otherwise
        ' the chosen path is split back into its folder and file name.
        If filePath.Length > 0 Then
            folderPath = IO.Path.GetDirectoryName(filePath)
            Dim fileName As String = IO.Path.GetFileName(filePath)
            Me.ucTextFileFolderPath.FolderPath = folderPath
            Me.cboTextFileFileName.Text = fileName
        End If
    End Sub
End Class
