' Lets the user edit one COperationItem. The constructor takes player and item ID lists plus the
' item, InitControls fills the type combo and the four ID combos from those lists, and DataView
' copies the item's fields into the controls. ChangeOperationType is the hub: whenever the type
' changes, whether from DataView or from the combo's event, it shows the player or item group,
' switches which target, value and number controls appear, and refreshes the auto-filled name.
' DataSave reads back only the fields the chosen type uses into a new COperationItem, which
' replaces the stored one that callers read through OperationItem. Shortcut and hot keys are kept
' in their labels' Tag between the dialogs and the save.
Partial Public Class frmOperationItemEdit
    Inherits frmBase

    Private mPlayerVidList As List(Of String)
    Private mItemVidList As List(Of String)
    Private mOperationItem As COperationItem
    Public Property OperationItem() As COperationItem
        Get
            Return mOperationItem
        End Get
        Set(ByVal value As COperationItem)
            mOperationItem = value
        End Set
    End Property

    Public Sub New(ByVal playerVidList As List(Of String), _
                   ByVal itemVidList As List(Of String), _
                   ByVal operationItem As COperationItem)
        InitializeComponent()
        mPlayerVidList = playerVidList
        mItemVidList = itemVidList
        mOperationItem = operationItem
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        ' The type combo is filled by COperationItem itself. The four ID combos share two lists,
        ' so both halves of a swap offer the same choices.
        COperationItem.InitComboBoxItems(cboOperationType)
        Me.InitComboBoxItems(cboPlayer, mPlayerVidList)
        Me.InitComboBoxItems(cboPlayer2, mPlayerVidList)
        Me.InitComboBoxItems(cboItem, mItemVidList)
        Me.InitComboBoxItems(cboItem2, mItemVidList)
    End Sub

    ''' <summary>
    ''' Index 0 is always a blank entry, so an item with no target can still be shown and saved as
    ''' an empty ID. idList must not be Nothing, because For Each over Nothing throws.
    ''' </summary>
    Private Sub InitComboBoxItems(ByVal cbo As ComboBox, ByVal idList As List(Of String))
        With cbo
            .Items.Clear()
            .Items.Add("")
            For Each id As String In idList
                .Items.Add(id)
            Next id
            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' This is a linear search where the first exact text match wins, so duplicate IDs always
    ''' resolve to the earlier one. An unknown ID falls back to the blank entry. The combo must
    ''' already be filled by InitComboBoxItems, because setting SelectedIndex to 0 on an empty list
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub SetComboBoxItem(ByVal cbo As ComboBox, ByVal id As String)
        With cbo
            Dim max As Integer = .Items.Count
            For i As Integer = 0 To max - 1
                If CStr(.Items(i)) = id Then
                    .SelectedIndex = i
                    Exit Sub
                End If
            Next i
            ' 指定された値を持つ項目が見つからなかった場合、先頭要素(ID = “”)を選択
            .SelectedIndex = 0
        End With
    End Sub

    Protected Overrides Sub DataView()
        MyBase.DataView()
        With mOperationItem
            chkUse.Checked = .Use
            txtName.Text = .Name
            ' The type is applied before the targets so the right group and controls are visible.
            ' ClearAllPlayers, ClearAllItems and any type not listed below load no target at all.
            Me.ChangeOperationType(.OperationType)
            Select Case .OperationType
                Case COperationItem.EOperationType.FocusPlayer
                    Me.SetComboBoxItem(cboPlayer, .TargetID)
                Case COperationItem.EOperationType.SwapPlayerName
                    Me.SetComboBoxItem(cboPlayer, .TargetID1)
                    Me.SetComboBoxItem(cboPlayer2, .TargetID2)
                Case COperationItem.EOperationType.ClearPlayerName
                    Me.SetComboBoxItem(cboPlayer, .TargetID)
                Case COperationItem.EOperationType.ChangePlayerName
                    Me.SetComboBoxItem(cboPlayer, .TargetID)
                    txtPlayer.Text = .Value
                Case COperationItem.EOperationType.FocusItem
                    Me.SetComboBoxItem(cboItem, .TargetID)
                Case COperationItem.EOperationType.SwapItemValue
                    Me.SetComboBoxItem(cboItem, .TargetID1)
                    Me.SetComboBoxItem(cboItem2, .TargetID2)
                Case COperationItem.EOperationType.ClearItemValue
                    Me.SetComboBoxItem(cboItem, .TargetID)
                Case COperationItem.EOperationType.ChangeItemValue
                    Me.SetComboBoxItem(cboItem, .TargetID)
                    txtItem.Text = .Value
                Case COperationItem.EOperationType.ChangeItemIndex
                    Me.SetComboBoxItem(cboItem, .TargetID)
                    ' ChangeItemIndex and ChangeItemNumber share numItem and differ only in which
                    ' label ChangeOperationType shows.
                    Common.SetNumericUpDownValue(numItem, .Number)
                Case COperationItem.EOperationType.ChangeItemNumber
                    Me.SetComboBoxItem(cboItem, .TargetID)
                    Common.SetNumericUpDownValue(numItem, .Number)
            End Select

            chkMenuItemVisible.Checked = .MenuItemVisible
            ' Each label's Tag gets a new key object built from the stored key code, so editing it
            ' in a dialog works on that copy and not on mOperationItem.
            SetShortcutKey(lblShortcutKey, New CShortcutKey(.ShortcutKey.Key))
            SetShortcutKey(lblHotKey, New CHotKey(.HotKey.Key))
        End With
    End Sub

    Protected Overrides Function DataCheck() As String
        Dim msg As String = ""
        ' msg starts empty, so the required-name check always runs. A non-empty message returns at
        ' once and skips the base checks.
        If msg.Length = 0 Then msg = Common.CheckRequiredControl(txtName, lblName.Text)
        If msg.Length > 0 Then Return msg
        Return MyBase.DataCheck()
    End Function

    ''' <summary>
    ''' A new COperationItem is built instead of editing mOperationItem, so fields the chosen type
    ''' does not use keep the new object's defaults. They are not carried over from the edited item.
    ''' </summary>
    Protected Overrides Sub DataSave()
        MyBase.DataSave()
        Dim item As New COperationItem
        With item
            .Use = chkUse.Checked
            .Name = txtName.Text
            .OperationType = COperationItem.GetComboBoxItem(cboOperationType)
            Select Case .OperationType
                Case COperationItem.EOperationType.FocusPlayer
                    ' Selecting the blank first entry stores an empty TargetID.
                    .TargetID = cboPlayer.Text
                Case COperationItem.EOperationType.SwapPlayerName
                    .TargetID1 = cboPlayer.Text
                    .TargetID2 = cboPlayer2.Text
                Case COperationItem.EOperationType.ClearPlayerName
                    .TargetID = cboPlayer.Text
                Case COperationItem.EOperationType.ChangePlayerName
                    .TargetID = cboPlayer.Text
                    .Value = txtPlayer.Text
                Case COperationItem.EOperationType.FocusItem
                    .TargetID = cboItem.Text
                Case COperationItem.EOperationType.SwapItemValue
                    .TargetID1 = cboItem.Text
                    .TargetID2 = cboItem2.Text
                Case COperationItem.EOperationType.ClearItemValue
                    .TargetID = cboItem.Text
                Case COperationItem.EOperationType.ChangeItemValue
                    .TargetID = cboItem.Text
                    .Value = txtItem.Text
                Case COperationItem.EOperationType.ChangeItemIndex
                    .TargetID = cboItem.Text
                    ' Convert.ToInt32 rounds a fractional Decimal to the nearest integer, with
                    ' ties going to even. For example, 2.5 becomes 2.
                    .Number = Convert.ToInt32(numItem.Value)
                Case COperationItem.EOperationType.ChangeItemNumber
                    .TargetID = cboItem.Text
                    .Number = Convert.ToInt32(numItem.Value)
            End Select

            .MenuItemVisible = chkMenuItemVisible.Checked
            .ShortcutKey = GetShortcutKey(lblShortcutKey)
            .HotKey = GetHotKey(lblHotKey)
        End With
        mOperationItem = item
    End Sub

    ''' <summary>
    ''' Holds the name that was last filled in automatically. It starts empty, so the first type
    ''' change always overwrites txtName.
    ''' </summary>
    Private mDefaultMenuItemText As String = ""
    ''' <summary>
    ''' The flags start from the defaults, and one Case switches some on. Any type outside both
    ''' families leaves both groups hidden. The Name flags stay True unless the type is ClearAll,
    ''' where the target combo is disabled because every entry is affected.
    ''' </summary>
    Private Sub ChangeOperationType(ByVal operationType As COperationItem.EOperationType)
        Dim enablePlayer As Boolean = False
        Dim enablePlayerName As Boolean = True
        Dim enablePlayerSwap As Boolean = False
        Dim enablePlayerValue As Boolean = False
        Dim enableItem As Boolean = False
        Dim enableItemName As Boolean = True
        Dim enableItemSwap As Boolean = False
        Dim enableItemValue As Boolean = False
        Dim enableItemIndex As Boolean = False
        Dim enableItemNumber As Boolean = False

        ' If setting the selection raises SelectedIndexChanged, the handler comes back here with
        ' the combo already matching. This guard then stops the call from recursing again.
        If COperationItem.GetComboBoxItem(cboOperationType) <> operationType Then
            COperationItem.SetComboBoxItem(cboOperationType, operationType)
        End If

        Select Case operationType
            Case COperationItem.EOperationType.ClearAllPlayers
                enablePlayer = True
                enablePlayerName = False
            Case COperationItem.EOperationType.FocusPlayer, COperationItem.EOperationType.ClearPlayerName
                enablePlayer = True
            Case COperationItem.EOperationType.SwapPlayerName
                enablePlayer = True
                enablePlayerSwap = True
            Case COperationItem.EOperationType.ChangePlayerName
                enablePlayer = True
                enablePlayerValue = True

            Case COperationItem.EOperationType.ClearAllItems
                enableItem = True
                enableItemName = False
            Case COperationItem.EOperationType.FocusItem, COperationItem.EOperationType.ClearItemValue
                enableItem = True
            Case COperationItem.EOperationType.SwapItemValue
                enableItem = True
                enableItemSwap = True
            Case COperationItem.EOperationType.ChangeItemValue
                enableItem = True
                enableItemValue = True
            Case COperationItem.EOperationType.ChangeItemIndex
                enableItem = True
                enableItemIndex = True
            Case COperationItem.EOperationType.ChangeItemNumber
                enableItem = True
                enableItemNumber = True
        End Select

        ' 操作項目グループの表示設定
        If enablePlayer Then
            ' The group that is becoming visible is always set before the other one is hidden.
            grpPlayer.Visible = enablePlayer
            grpItem.Visible = enableItem
        Else
            grpItem.Visible = enableItem
            grpPlayer.Visible = enablePlayer
        End If

        ' These only enable or disable the combos. Visibility comes from the group, so a hidden
        ' group's combo can still be enabled.
        cboPlayer.Enabled = enablePlayerName
        cboItem.Enabled = enableItemName

        ' プレイヤーコントロールの表示・使用設定
        Me.lblPlayer.Visible = Not enablePlayerSwap
        Me.lblPlayerSwap.Visible = enablePlayerSwap
        Me.cboPlayer2.Visible = enablePlayerSwap

        ' The value box is shown for every non-swap player type but can be typed in only for
        ' ChangePlayerName. For ClearAllPlayers, for example, it is visible but disabled.
        lblPlayerValue.Visible = Not enablePlayerSwap
        Me.txtPlayer.Visible = Me.lblPlayerValue.Visible
        Me.txtPlayer.Enabled = enablePlayerValue

        ' 項目コントロールの表示・使用設定
        Me.lblItem.Visible = Not enableItemSwap
        Me.lblItemSwap.Visible = enableItemSwap
        Me.cboItem2.Visible = enableItemSwap

        ' For ChangeItemIndex, the text value row is hidden and numItem appears with lblItemIndex.
        ' ClearAllItems still shows the text box, but disabled.
        Me.lblItemValue.Visible = Not (enableItemSwap Or enableItemIndex Or enableItemNumber)
        Me.txtItem.Visible = Me.lblItemValue.Visible
        Me.txtItem.Enabled = enableItemValue

        Me.lblItemIndex.Visible = enableItemIndex
        Me.lblItemNumber.Visible = enableItemNumber
        Me.numItem.Visible = enableItemIndex Or enableItemNumber

        ' メニュー項目の自動設定
        Dim newDefaultText As String = cboOperationType.Text
        ' タイトル：基本設定時は、変更前選択項目と等しい場合変更
        Me.ChangeAutoText(txtName, mDefaultMenuItemText, newDefaultText)
        ' This is stored even when the user's own name was kept, so the next change compares
        ' against the latest caption.
        mDefaultMenuItemText = newDefaultText
    End Sub

    ''' <summary>
    ''' Used for both shortcut keys and hot keys. The Tag holds the object given here, and
    ''' GetShortcutKey and GetHotKey read it back. A key whose text is empty is shown as the grey
    ''' "(未使用)" placeholder.
    ''' </summary>
    Private Sub SetShortcutKey(ByVal lbl As Label, ByVal shortcutKey As CShortcutKey)
        lbl.Tag = shortcutKey
        Dim caption As String = shortcutKey.ToString()
        If caption.Length = 0 Then
            lbl.BackColor = SystemColors.Window
            lbl.ForeColor = SystemColors.GrayText
            lbl.Text = "(未使用)"
        Else
            lbl.BackColor = SystemColors.Window
            lbl.ForeColor = SystemColors.WindowText
            lbl.Text = caption
        End If
    End Sub

    ''' <summary>
    ''' Falls back to a new CShortcutKey when the Tag is empty or holds another type.
    ''' </summary>
    Private Function GetShortcutKey(ByVal lbl As Label) As CShortcutKey
        Dim obj As Object = lbl.Tag
        If obj IsNot Nothing AndAlso TypeOf obj Is CShortcutKey Then
            Return CType(obj, CShortcutKey)
        End If
        Return New CShortcutKey
    End Function

    ''' <summary>
    ''' This returns the Tag only when it holds a CHotKey; otherwise it returns a new CHotKey.
    ''' </summary>
    Private Function GetHotKey(ByVal lbl As Label) As CHotKey
        Dim obj As Object = lbl.Tag
        If obj IsNot Nothing AndAlso TypeOf obj Is CHotKey Then
            Return CType(obj, CHotKey)
        End If
        Return New CHotKey
    End Function

    ''' <summary>
    ''' The name is replaced when there was no previous default, the box is empty, or it still
    ''' equals the old default. For example, an old default "A" with the box at "A" becomes "B",
    ''' while a user-typed "My op" is kept.
    ''' </summary>
    Private Sub ChangeAutoText(ByVal txtTarget As TextBox, ByVal defaultTextOld As String, ByVal defaultTextNew As String)
        If defaultTextOld.Length = 0 OrElse _
           txtTarget.Text.Length = 0 OrElse _
           txtTarget.Text = defaultTextOld Then
            txtTarget.Text = defaultTextNew
        End If
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim ctrl As Control = CType(sender, Control)
        Dim is_ok As Boolean = ctrl.Text.Trim().Length > 0
        ' Whitespace-only text counts as empty and gets the configured alert colour. IIf returns
        ' Object, hence the CType.
        ctrl.BackColor = CType(IIf(is_ok, SystemColors.Window, App.Config.Others.AlertBackColor), Color)
    End Sub

    Private Sub cboOperationType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOperationType.SelectedIndexChanged
        Dim operationType As COperationItem.EOperationType = COperationItem.GetComboBoxItem(cboOperationType)
        Me.ChangeOperationType(operationType)
    End Sub

    ''' <summary>
    ''' Clicking the label opens the dialog too. The dialog is disposed by Using, and only an OK
    ''' result replaces the stored key.
    ''' </summary>
    Private Sub btnShortcutKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShortcutKey.Click, lblShortcutKey.Click
        Dim shortcutKey As CShortcutKey = GetShortcutKey(lblShortcutKey)
        Using frm As New frmShortcutKeyEdit(shortcutKey)
            Dim dr As System.Windows.Forms.DialogResult = frm.ShowDialog(Me)
            If dr = System.Windows.Forms.DialogResult.OK Then
                SetShortcutKey(lblShortcutKey, frm.ShortcutKey)
            End If
        End Using
    End Sub

    Private Sub btnShortcutKeyReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShortcutKeyReset.Click
        ' Stores an empty key, so DataSave saves it and the label shows the placeholder if its
        ' text is empty.
        SetShortcutKey(lblShortcutKey, New CShortcutKey)
    End Sub

    Private Sub btnHotKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHotKey.Click, lblHotKey.Click
        Dim hotKey As CHotKey = GetHotKey(lblHotKey)
        Using frm As New frmHotKeyEdit(hotKey)
            Dim dr As System.Windows.Forms.DialogResult = frm.ShowDialog(Me)
            If dr = System.Windows.Forms.DialogResult.OK Then
                ' SetShortcutKey stores frm.HotKey in the Tag, where GetHotKey finds it if it is a
                ' CHotKey.
                SetShortcutKey(lblHotKey, frm.HotKey)
            End If
        End Using
    End Sub

    Private Sub btnHotKeyReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHotKeyReset.Click
        ' This is the hot-key counterpart of the shortcut reset, and it goes through the same
        ' label routine.
        SetShortcutKey(lblHotKey, New CHotKey)
    End Sub

End Class
