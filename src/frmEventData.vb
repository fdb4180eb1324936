''' <summary>
''' Edits one CEventData in a frmBase-derived form, loading its name, description, views, selectors,
''' player items, operations and outputs into dedicated list controls and writing them back onto the
''' same object. The base-class hooks are overridden: InitControls sets default folders, DataView
''' fills the controls, DataCheck requires a name, and DataSave copies the controls back. VID lists
''' shown on the view, operation and output tabs are computed from the stored data when loading.
''' They are recomputed from the live control contents whenever one of those tabs is selected, so
''' unsaved selector edits are reflected. The player list dialog works on a clone of the player
''' manager.
''' </summary>
Public Class frmEventData
    Inherits frmBase

    ''' <summary>
    ''' The object passed to the constructor; DataSave and an accepted player list dialog modify it
    ''' directly, and EventData returns it.
    ''' </summary>
    Private mEventData As CEventData
    Private mConfig As CConfig
    Private mFontNameList As List(Of String)

    Public ReadOnly Property EventData() As CEventData
        Get
            Return Me.mEventData
        End Get
    End Property

    Public Sub New(ByVal eventData As CEventData, ByVal config As CConfig, ByVal fontNameList As List(Of String))
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()
        Me.mEventData = eventData
        Me.mConfig = config
        Me.mFontNameList = fontNameList
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        ' Both the view and output lists start browsing from the event's own folder.
        Dim folderPath As String = Me.mEventData.FolderPath
        Me.lstView.DefaultFolderPath = folderPath
        Me.lstOutputItem.DefaultFolderPath = folderPath
    End Sub

    Protected Overrides Sub DataView()
        MyBase.DataView()

        ' These lists come from the saved event data; the tab handler later rebuilds them from the
        ' controls instead.
        Dim allVidList As List(Of String) = Common.GetAllVidList(Me.mEventData)
        Dim playerVidList As List(Of String) = Common.GetVidList(Me.mEventData.PlayerSelectorList)
        Dim itemVidList As List(Of String) = Common.GetItemVidList(Me.mEventData)
        With Me.mEventData
            Me.txtName.Text = .Name
            Me.txtDescription.Text = .Description
            Me.lstView.SetViewList(.ViewList, allVidList, Me.mFontNameList)
            Me.lstNormalSelector.SetSelectorList(.NormalSelectorList)
            Me.lstNormalSelectorItem.SetSelectorItemList(.NormalSelectorItemList)
            Me.lstPlayerSelector.SetSelectorList(.PlayerSelectorList)
            Me.lstPlayerSelectorItem.SetSelectorItemList(.PlayerSelectorItemList)
            Me.lstPlayerItemID.SetPlayerItems(.PlayerItems)
            Me.lstOperationItem.SetOperationItemList(.OperationItemList, playerVidList, itemVidList)
            Me.lstOutputItem.SetOutputItemList(.OutputItemList, allVidList)
        End With
    End Sub

    Protected Overrides Function DataCheck() As String
        Dim errMsg As String = ""

        ' A non-empty result, such as for a blank or whitespace-only name, is returned below
        ' before the base check runs.
        If errMsg.Length = 0 Then errMsg = Common.CheckRequiredControl(Me.txtName, Me.lblName.Text)

        If errMsg.Length > 0 Then Return errMsg

        Return MyBase.DataCheck()
    End Function

    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        With Me.mEventData
            .Name = Me.txtName.Text.Trim
            .Description = Me.txtDescription.Text.Trim

            .ViewList = Me.lstView.GetViewList()
            .NormalSelectorList = Me.lstNormalSelector.GetSelectorList()
            .NormalSelectorItemList = Me.lstNormalSelectorItem.GetSelectorItemList()
            .PlayerSelectorList = Me.lstPlayerSelector.GetSelectorList()
            .PlayerSelectorItemList = Me.lstPlayerSelectorItem.GetSelectorItemList()
            ' The player manager is given the new player items so it matches the edited list after
            ' saving.
            .PlayerItems = Me.lstPlayerItemID.GetPlayerItems()
            .PlayerManager.SetPlayerItems(.PlayerItems)

            .OperationItemList = Me.lstOperationItem.GetOperationItemList()

            .OutputItemList = Me.lstOutputItem.GetOutputItemList()
        End With
    End Sub

    Private Function GetPlayerVidList() As List(Of String)
        Dim selectorList As List(Of CSelector) = Me.lstPlayerSelector.GetSelectorList
        Return Common.GetVidList(selectorList)
    End Function

    Private Function GetAllVidList() As List(Of String)
        Return GetItemVidList(True)
    End Function

    Private Function GetItemVidList() As List(Of String)
        Return GetItemVidList(False)
    End Function

    ''' <summary>
    ''' With playerItemFlag True the player items from lstPlayerItemID are included; with False,
    ''' Nothing is passed in their place.
    ''' </summary>
    Private Function GetItemVidList(ByVal playerItemFlag As Boolean) As List(Of String)
        Dim normalSelectorList As List(Of CSelector)
        Dim normalSelectorItemList As List(Of CSelectorItem)
        Dim playerSelectorList As List(Of CSelector)
        Dim playerSelectorItemList As List(Of CSelectorItem)
        Dim playerItems As CPlayerItems

        normalSelectorList = Me.lstNormalSelector.GetSelectorList
        normalSelectorItemList = Me.lstNormalSelectorItem.GetSelectorItemList
        playerSelectorList = Me.lstPlayerSelector.GetSelectorList
        playerSelectorItemList = Me.lstPlayerSelectorItem.GetSelectorItemList
        ' IIf evaluates both branches, so GetPlayerItems is called even when the flag is False,
        ' but its result is then discarded.
        playerItems = CType(IIf(playerItemFlag, Me.lstPlayerItemID.GetPlayerItems(), Nothing), CPlayerItems)

        Return Common.GetVidList(normalSelectorList, normalSelectorItemList, _
                                 playerSelectorList, playerSelectorItemList, playerItems)
    End Function

    Private Sub btnEditPlayerList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPlayerList.Click
        ' Working on a clone means cancelling the dialog leaves the event's manager unchanged, and
        ' the current, possibly unsaved, item IDs are applied so the dialog sees them.
        Dim playerManager As CPlayerManager = Me.mEventData.PlayerManager.Clone
        playerManager.SetPlayerItems(Me.lstPlayerItemID.GetPlayerItems())
        Using frm As New frmPlayerList(playerManager)
            Dim dr As DialogResult = frm.ShowDialog(Me)
            If dr = System.Windows.Forms.DialogResult.OK Then
                ' Only OK replaces the manager, with the dialog's edited copy.
                Me.mEventData.PlayerManager = frm.PlayerManager
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Selecting a tab refreshes its VID choices from the selector controls as currently edited,
    ''' not from the saved data.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        Dim p As TabPage = Me.tc.SelectedTab
        If p Is Me.tpView Then
            Me.lstView.SetVidList(GetAllVidList())
        ElseIf p Is Me.tpOperation Then
            ' Operations receive player VIDs and item VIDs separately; the item list here excludes
            ' player items because GetItemVidList passes False.
            Me.lstOperationItem.SetVidList(GetPlayerVidList(), GetItemVidList())
        ElseIf p Is Me.tpOutput Then
            Me.lstOutputItem.SetVidList(GetAllVidList())
        End If
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim ctrl As Control = CType(sender, Control)

        '入力されている場合は背景色を白に、入力がなくなった場合は薄黄色にする
        Dim flgOK As Boolean = (ctrl.Text.Trim.Length > 0)
        ' A name that is empty after trimming gets the alert background colour from the
        ' application-wide configuration; any other text restores the normal window colour.
        ctrl.BackColor = CType(IIf(flgOK, SystemColors.Window, modMain.App.Config.Others.AlertBackColor), Color)

    End Sub

End Class
