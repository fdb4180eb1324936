''' <summary>
''' A control for choosing one player, either by typing a name or number into a text box or by
''' picking from a list of rows built from a CPlayerManager. Each keystroke narrows the rows through
''' Filter and resolves the text to a registered player or to the shared unregistered placeholder,
''' raising ValueChanged through the Player setter. Enter, Escape, a double click or the context
''' menu commit a choice through EntryPlayer, which also remembers it so that Escape can restore it.
''' Row visibility comes from CPlayer.CheckWord using the group conditions and the filter text, and
''' the manager's events keep the rows in step with the player list. SetPlayerManager has to run
''' before anything that looks players up, because those members dereference mPlayerManager.
''' </summary>
Public Class SelectorPlayer
    Implements ISelectorItemControl

    Public Event ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Implements ISelectorItemControl.ValueChanged
    Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
        RaiseEvent ValueChanged(Me, e)
    End Sub

    Private WithEvents mPlayerManager As CPlayerManager
    Private mSelector As CSelector
    ''' <summary>
    ''' Empty string when no selector has been assigned through SetPlayerManager.
    ''' </summary>
    Public ReadOnly Property SelectorID() As String Implements ISelectorItemControl.SelectorID
        Get
            If mSelector IsNot Nothing Then
                Return mSelector.ID
            End If
            Return ""
        End Get
    End Property
    Public ReadOnly Property ItemID() As String Implements ISelectorItemControl.ItemID
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property Vid() As String Implements ISelectorItemControl.Vid
        Get
            Return Common.GetVid(mSelector)
        End Get
    End Property
    ''' <summary>
    ''' Reports the name of the current Player, which may be the unregistered placeholder carrying
    ''' whatever text was typed.
    ''' </summary>
    Public ReadOnly Property Value() As String Implements ISelectorItemControl.Value
        Get
            Return mPlayer.Name
        End Get
    End Property

    ''' <summary>
    ''' Group conditions keyed by id and passed to CheckWord; entries are only added or replaced,
    ''' never removed.
    ''' </summary>
    Private mGroupDictionary As New Dictionary(Of String, String)()
    Private mFilter As String = ""
    ''' <summary>
    ''' Set while EntryPlayer writes the text box, so the TextChanged handler ignores that
    ''' programmatic change instead of re-filtering and re-resolving the player.
    ''' </summary>
    Private mEntryLock As Boolean = False
    Private mCompareInfo As System.Globalization.CompareInfo
    Private mCompareOptions As System.Globalization.CompareOptions

    ''' <summary>
    ''' The comparison settings are created here, so CheckWord receives Nothing for them if rows are
    ''' filtered before the handle exists.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        mCompareInfo = System.Globalization.CultureInfo.CurrentCulture.CompareInfo
        mCompareOptions = System.Globalization.CompareOptions.IgnoreCase Or System.Globalization.CompareOptions.IgnoreKanaType Or System.Globalization.CompareOptions.IgnoreWidth
    End Sub

    ''' <summary>
    ''' Clearing the WithEvents field also detaches the manager event handlers below, so a destroyed
    ''' control stops reacting to list changes.
    ''' </summary>
    Protected Overrides Sub OnHandleDestroyed(ByVal e As EventArgs)
        mPlayerManager = Nothing
        MyBase.OnHandleDestroyed(e)
    End Sub

    ''' <summary>
    ''' Rebuilds every row from the manager's list; it is also rerun whenever the manager reports
    ''' PlayerListUpdated. playerManager must not be Nothing, since it is used at once.
    ''' </summary>
    Public Sub SetPlayerManager(ByVal selector As CSelector, ByVal playerManager As CPlayerManager)
        mSelector = selector
        mPlayerManager = playerManager
        Dim playerList As List(Of CPlayer) = mPlayerManager.GetPlayerList()
        dg.Rows.Clear()
        For Each player As CPlayer In playerList
            AddPlayer(player)
        Next
        dg.ResetSelect()
    End Sub

    ''' <summary>
    ''' If there was no current cell before the row was added, any cell that became current through
    ''' the add is cleared, so adding players never creates a selection by itself.
    ''' </summary>
    Private Sub AddPlayer(ByVal player As CPlayer)
        Dim currentCell As DataGridViewCell = dg.CurrentCell
        Dim addIndex As Integer = dg.Rows.Add()
        UpdatePlayer(dg.Rows(addIndex), player)
        If currentCell Is Nothing Then
            dg.CurrentCell = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Finds the row by reference to the player object, not by name or number.
    ''' </summary>
    Private Sub UpdatePlayer(ByVal player As CPlayer)
        For Each rowItem As DataGridViewRow In dg.Rows
            If DirectCast(rowItem.Tag, CPlayer) Is player Then
                UpdatePlayer(rowItem, player)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Visibility is computed against the active group and filter conditions, so rows that are
    ''' added or updated while a filter is active come out hidden or shown correctly.
    ''' </summary>
    Private Sub UpdatePlayer(ByVal rowItem As DataGridViewRow, ByVal player As CPlayer)
        rowItem.SetValues(player.No, player.Name)
        rowItem.Tag = player
        rowItem.Visible = player.CheckWord(mGroupDictionary, mFilter, mCompareInfo, mCompareOptions)
        rowItem.Height = dg.RowTemplate.Height
        ' Mono applies this height instead of sizing the row for AutoSizeRowsMode.AllCells; in the
        ' first row the top border then leaves too little room, and Mono draws no name at all.
        dg.AutoResizeRow(rowItem.Index)
    End Sub

    ''' <summary>
    ''' Only the first row that holds the player is removed; leaving the loop right away also avoids
    ''' iterating further over a collection that has just changed.
    ''' </summary>
    Private Sub RemovePlayer(ByVal player As CPlayer)
        For Each rowItem As DataGridViewRow In dg.Rows
            If DirectCast(rowItem.Tag, CPlayer) Is player Then
                dg.Rows.Remove(rowItem)
                Exit For
            End If
        Next
    End Sub

    Public Sub EntryPlayer(ByVal playerName As String, ByVal focusFlag As Boolean)
        EntryPlayer(GetPlayer(playerName), focusFlag)
    End Sub

    ''' <summary>
    ''' Setting the text with mEntryLock set, then clearing Filter, shows all rows again while
    ''' keeping the chosen name in the box.
    ''' </summary>
    Public Sub EntryPlayer(ByVal player As CPlayer, ByVal focusFlag As Boolean)
        mEntryLock = True
        If focusFlag Then
            txt.Focus()
        End If
        txt.Text = player.Name
        txt.SelectAll()
        Filter = ""
        ClearSelection()
        mEntryLock = False
        ' The placeholder object is shared and renamed by every GetPlayer miss, so a separate copy
        ' is remembered; otherwise a later miss would silently rename the player that Escape
        ' restores.
        If player Is mUnRegiPlayer Then
            mEntryPlayer = New CPlayer()
            mEntryPlayer.Name = player.Name
        Else
            mEntryPlayer = player
        End If

        ' Player receives the object itself (possibly the shared placeholder), not the remembered
        ' copy, and ValueChanged is raised.
        ChangePlayer(player)
    End Sub

    Private Sub ChangePlayer(ByVal playerName As String)
        ChangePlayer(GetPlayer(playerName))
    End Sub

    Private Sub ChangePlayer(ByVal player As CPlayer)
        Me.Player = player
    End Sub

    ''' <summary>
    ''' A name the manager does not resolve yields the single mUnRegiPlayer instance with its Name
    ''' overwritten, e.g. typing "abc" gives the placeholder named "abc"; callers never receive
    ''' Nothing.
    ''' </summary>
    Private Function GetPlayer(ByVal playerName As String) As CPlayer
        Dim player As CPlayer = mPlayerManager(playerName)
        If player Is Nothing Then
            mUnRegiPlayer.Name = playerName
            player = mUnRegiPlayer
        End If
        Return player
    End Function

    ''' <summary>
    ''' Commits an empty-named placeholder, which empties the text box, clears the filter and
    ''' focuses the box.
    ''' </summary>
    Public Sub ResetPlayer()
        mUnRegiPlayer.Name = ""
        EntryPlayer(mUnRegiPlayer, True)
    End Sub

    Public Sub ActionFocus() Implements ISelectorItemControl.ActionFocus
        Dim f As Form = ParentForm
        If f IsNot Nothing Then
            f.Focus()
            f.Activate()
        End If
        txt.Focus()
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' Skipped when the box already shows the value, which avoids resetting selection and focus for
    ''' no change; focus is not moved.
    ''' </summary>
    Public Sub ChangeValue(ByVal value As String) Implements ISelectorItemControl.ChangeValue
        If txt.Text <> value Then
            EntryPlayer(value, False)
        End If
    End Sub

    Public Sub ChangeValue(ByVal number As Integer) Implements ISelectorItemControl.ChangeValue

    End Sub

    ''' <summary>
    ''' Tag of the current row, or Nothing when no row is current.
    ''' </summary>
    Public ReadOnly Property CurrentPlayer() As CPlayer
        Get
            If dg.CurrentRow Is Nothing Then
                Return Nothing
            End If
            Return DirectCast(dg.CurrentRow.Tag, CPlayer)
        End Get
    End Property

    ''' <summary>
    ''' Walks the selected rows from last to first, so the list order is the reverse of the
    ''' selection collection's order; hidden rows are left out even when still selected.
    ''' </summary>
    Public ReadOnly Property SelectedPlayerList() As List(Of CPlayer)
        Get
            Dim playerList As New List(Of CPlayer)()
            Dim rc As DataGridViewSelectedRowCollection = dg.SelectedRows
            Dim cnt As Integer = rc.Count
            Dim idx As Integer
            Dim rowItem As DataGridViewRow
            For idx = cnt - 1 To 0 Step -1
                rowItem = rc(idx)
                If rowItem.Visible Then
                    playerList.Add(DirectCast(rowItem.Tag, CPlayer))
                End If
            Next
            Return playerList
        End Get
    End Property

    ''' <summary>
    ''' Visible rows in display order, i.e. the players that match the current group and filter
    ''' conditions.
    ''' </summary>
    Public ReadOnly Property VisiblePlayerList() As List(Of CPlayer)
        Get
            Dim playerList As New List(Of CPlayer)
            Dim rowItem As DataGridViewRow
            For Each rowItem In dg.Rows
                If rowItem.Visible Then
                    playerList.Add(DirectCast(rowItem.Tag, CPlayer))
                End If
            Next
            Return playerList
        End Get
    End Property

    Private Sub ReDrawList()
        Dim rowItem As DataGridViewRow
        If mGroupDictionary.Count = 0 AndAlso mFilter.Length = 0 Then
            ' グループ、テキストの条件が空の場合は高速処理
            For Each rowItem In dg.Rows
                rowItem.Visible = True
            Next
        Else
            Dim p As CPlayer
            For Each rowItem In dg.Rows
                p = DirectCast(rowItem.Tag, CPlayer)
                rowItem.Visible = p.CheckWord(mGroupDictionary, mFilter, mCompareInfo, mCompareOptions)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Scrolls to the first visible row (hidden rows are skipped, as they cannot be scrolled to)
    ''' and then leaves no selected row and no current cell.
    ''' </summary>
    Public Sub ClearSelection()
        For Each rowItem As DataGridViewRow In dg.Rows
            If rowItem.Visible Then
                dg.FirstDisplayedScrollingRowIndex = rowItem.Index
                Exit For
            End If
        Next
        dg.ClearSelection()
        dg.CurrentCell = Nothing
    End Sub

    Public Function SelectPlayer(ByVal playerNo As Integer) As CPlayer
        Return SelectPlayer(mPlayerManager(playerNo))
    End Function

    Public Function SelectPlayer(ByVal playerName As String) As CPlayer
        Return SelectPlayer(mPlayerManager(playerName))
    End Function

    ''' <summary>
    ''' Selection is cleared first, so a player that is Nothing, not listed or hidden by the filter
    ''' leaves no selection and returns Nothing. A match is selected and scrolled into view but does
    ''' not become the current cell.
    ''' </summary>
    Public Function SelectPlayer(ByVal player As CPlayer) As CPlayer
        dg.ClearSelection()
        If player Is Nothing Then
            Return Nothing
        End If
        Dim cnt As Integer = dg.RowCount
        For Each rowItem As DataGridViewRow In dg.Rows
            If player Is DirectCast(rowItem.Tag, CPlayer) AndAlso rowItem.Visible Then
                If Not rowItem.Displayed Then
                    dg.FirstDisplayedScrollingRowIndex = rowItem.Index
                End If
                rowItem.Selected = True
                Return player
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' With no current cell the first visible row is chosen. Otherwise it steps back over visible
    ''' rows only: from row 6 with moveCount 2 and row 4 hidden, it counts rows 5 and 3 and stops on
    ''' 3. Running out of rows stops on the last visible row reached.
    ''' </summary>
    Private Sub SelectPrevRow(Optional ByVal moveCount As Integer = 1)
        Dim newCell As DataGridViewCell = Nothing
        Dim curCell As DataGridViewCell = dg.CurrentCell
        If curCell Is Nothing Then
            For Each r As DataGridViewRow In dg.Rows
                If r.Visible Then
                    ' Column 1 holds the name and column 0 the number (see UpdatePlayer), so the
                    ' name cell becomes current even when the number column is hidden.
                    newCell = r.Cells(1)
                    Exit For
                End If
            Next
        Else
            Dim cur As Integer = curCell.RowIndex
            For i As Integer = cur - 1 To 0 Step -1
                If dg.Rows(i).Visible Then
                    newCell = dg.Rows(i).Cells(1)
                    moveCount -= 1
                    If moveCount <= 0 Then
                        Exit For
                    End If
                End If
            Next
        End If
        If newCell IsNot Nothing Then
            dg.ClearSelection()
            dg.CurrentCell = newCell
            dg.Rows(newCell.RowIndex).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Same stepping as SelectPrevRow but forward; from row 2 with moveCount 3 and row 3 hidden, it
    ''' counts 4, 5 and 6 and lands on 6. If no visible row follows, the selection is left
    ''' unchanged.
    ''' </summary>
    Public Sub SelectNextRow(Optional ByVal moveCount As Integer = 1)
        Dim newCell As DataGridViewCell = Nothing
        Dim curCell As DataGridViewCell = dg.CurrentCell
        If curCell Is Nothing Then
            For Each r As DataGridViewRow In dg.Rows
                If r.Visible Then
                    newCell = r.Cells(1)
                    Exit For
                End If
            Next
        Else
            Dim cur As Integer = curCell.RowIndex
            Dim cnt As Integer = dg.RowCount
            For i As Integer = cur + 1 To cnt - 1
                If dg.Rows(i).Visible Then
                    newCell = dg.Rows(i).Cells(1)
                    moveCount -= 1
                    If moveCount <= 0 Then
                        Exit For
                    End If
                End If
            Next
        End If
        If newCell IsNot Nothing Then
            dg.ClearSelection()
            dg.CurrentCell = newCell
            dg.Rows(newCell.RowIndex).Selected = True
        End If
    End Sub

    Private Sub cmenuCell_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmenuCell.Opening
        SetMenuItems(DirectCast(sender, ContextMenuStrip).Items)
    End Sub

    ''' <summary>
    ''' A player is attached only when exactly one visible row is selected; with none or several,
    ''' every entry except Add is disabled.
    ''' </summary>
    Public Sub SetMenuItems(ByVal items As ToolStripItemCollection)
        Dim player As CPlayer
        Dim playerList As List(Of CPlayer) = SelectedPlayerList
        If playerList.Count = 1 Then
            player = playerList(0)
        Else
            player = Nothing
        End If
        With items
            .Clear()
            items.Add(MakeToolStripMenuItem("プレイヤー決定", player, EMenuCellActionType.Entry, player IsNot Nothing))
            items.Add("-")
            items.Add(MakeToolStripMenuItem("プレイヤーを追加...", player, EMenuCellActionType.Add, True))
            items.Add(MakeToolStripMenuItem("プレイヤーを編集...", player, EMenuCellActionType.Edit, player IsNot Nothing))
            items.Add(MakeToolStripMenuItem("プレイヤーを削除...", player, EMenuCellActionType.Delete, player IsNot Nothing))
        End With
    End Sub

    ''' <summary>
    ''' Keeps one item in the menu so it is never empty at the next open, where the Opening handler
    ''' replaces the items.
    ''' </summary>
    Private Sub cmenuCell_Closed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmenuCell.Closed
        cmenuCell.Items.Clear()
        cmenuCell.Items.Add("-")
    End Sub

    Private Function MakeToolStripMenuItem(ByVal text As String, ByVal enable As Boolean) As ToolStripMenuItem
        Dim tsmi As New ToolStripMenuItem(text)
        tsmi.Enabled = enable
        Return tsmi
    End Function

    ''' <summary>
    ''' The Tag records the player and action fixed when the menu was built; Click is wired only on
    ''' enabled items.
    ''' </summary>
    Private Function MakeToolStripMenuItem(ByVal text As String, ByVal player As CPlayer, ByVal actionType As EMenuCellActionType, ByVal enable As Boolean) As ToolStripMenuItem
        Dim tsmi As New ToolStripMenuItem(text)
        tsmi.Tag = New CMenuCellAction(player, actionType)
        tsmi.Enabled = enable
        If enable Then
            AddHandler tsmi.Click, AddressOf miC_Click
        End If
        Return tsmi
    End Function

    Private Enum EMenuCellActionType As Integer
        Entry = 1
        Add = 11
        Edit = 12
        Delete = 13
    End Enum

    ''' <summary>
    ''' Pairs a player with an action for a menu item; the player is Nothing when no single row was
    ''' selected.
    ''' </summary>
    Private Class CMenuCellAction
        Private mPlayer As CPlayer
        Public ReadOnly Property Player() As CPlayer
            Get
                Return mPlayer
            End Get
        End Property

        Private mActionType As EMenuCellActionType
        Public ReadOnly Property ActionType() As EMenuCellActionType
            Get
                Return mActionType
            End Get
        End Property

        Public Sub New(ByVal player As CPlayer, ByVal actionType As EMenuCellActionType)
            mPlayer = player
            mActionType = actionType
        End Sub

    End Class

    ''' <summary>
    ''' Ignores senders and tags that are not exactly the expected types. Any exception from the
    ''' dialogs or the manager is shown in an error box instead of propagating.
    ''' </summary>
    Private Sub miC_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.GetType IsNot GetType(ToolStripMenuItem) Then
            Exit Sub
        End If
        With DirectCast(sender, ToolStripMenuItem)
            If .Tag Is Nothing Then
                Exit Sub
            End If
            If .Tag.GetType IsNot GetType(CMenuCellAction) Then
                Exit Sub
            End If
            Dim mca As CMenuCellAction = DirectCast(.Tag, CMenuCellAction)
            Dim player As CPlayer = mca.Player
            Try
                Select Case mca.ActionType
                    Case EMenuCellActionType.Entry
                        If player Is Nothing Then
                            Exit Sub
                        End If
                        EntryPlayer(player, True)
                    Case EMenuCellActionType.Add
                        Dim addPlayer As New CPlayer()
                        ' The new player is added only when the dialog returns OK; the row then
                        ' appears through the manager's PlayerAdded event.
                        Using frm As New frmPlayerEdit(mPlayerManager.PlayerItems, addPlayer)
                            Dim ret As DialogResult = frm.ShowDialog(ParentForm)
                            If ret = Windows.Forms.DialogResult.OK Then
                                mPlayerManager.AddPlayer(frm.Player)
                            End If
                        End Using
                    Case EMenuCellActionType.Edit
                        Using frm As New frmPlayerEdit(mPlayerManager.PlayerItems, player)
                            Dim ret As DialogResult = frm.ShowDialog(ParentForm)
                            If ret = Windows.Forms.DialogResult.OK Then
                                player.Update()
                            End If
                        End Using
                    Case EMenuCellActionType.Delete
                        ' The prompt shows the number, the name and the question on separate
                        ' lines; the "#" format prints nothing for number 0.
                        Dim ret As DialogResult = MessageBox.Show(ParentForm, String.Format("{1}{0}{2}{0}{0}このプレイヤーを削除しますか？", vbCrLf, player.No.ToString("#"), player.Name), "削除確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If ret = Windows.Forms.DialogResult.OK Then
                            mPlayerManager.RemovePlayer(player)
                        End If
                End Select
            Catch ex As Exception
                MessageBox.Show(ParentForm, ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Reading an unknown id gives an empty string. Setting a value adds or replaces the entry and
    ''' redraws; an entry set to an empty string still counts, so ReDrawList no longer takes its
    ''' fast path.
    ''' </summary>
    Default Public Property Group(ByVal id As String) As String
        Get
            If mGroupDictionary.ContainsKey(id) Then
                Return mGroupDictionary(id)
            End If
            Return ""
        End Get
        Set(ByVal value As String)
            If mGroupDictionary.ContainsKey(id) Then
                mGroupDictionary(id) = value
            Else
                mGroupDictionary.Add(id, value)
            End If
            ReDrawList()
        End Set
    End Property

    Public Property Filter() As String
        Get
            Return mFilter
        End Get
        Set(ByVal value As String)
            ' An unchanged value returns early, so retyping the same text does not re-evaluate
            ' every row.
            If mFilter = value Then
                Exit Property
            End If
            mFilter = value
            ReDrawList()
        End Set
    End Property

    ''' <summary>
    ''' Shows or hides column 0, the player number column.
    ''' </summary>
    Public Property PlayerNumberVisible() As Boolean
        Get
            Return dg.Columns(0).Visible
        End Get
        Set(ByVal value As Boolean)
            dg.Columns(0).Visible = value
        End Set
    End Property

#Region "プレイヤーの監視"

    Private Sub mPlayerManager_PlayerListUpdated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPlayerManager.PlayerListUpdated
        SetPlayerManager(mSelector, mPlayerManager)
    End Sub

    Private Sub mPlayerManager_PlayerAdded(ByVal sender As System.Object, ByVal e As PlayerEventArgs) Handles mPlayerManager.PlayerAdded
        AddPlayer(e.Player)
    End Sub

    Private Sub mPlayerManager_PlayerRemoved(ByVal sender As System.Object, ByVal e As PlayerEventArgs) Handles mPlayerManager.PlayerRemoved
        RemovePlayer(e.Player)
    End Sub

    Private Sub mPlayerManager_PlayerUpdated(ByVal sender As System.Object, ByVal e As PlayerEventArgs) Handles mPlayerManager.PlayerUpdated
        UpdatePlayer(e.Player)
    End Sub

#End Region

    ''' <summary>
    ''' True between a mouse press and release on the text box.
    ''' </summary>
    Private mMouseDownFlag As Boolean = False

    Private Sub txt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt.MouseDown
        mMouseDownFlag = True
    End Sub

    Private Sub txt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt.MouseUp
        mMouseDownFlag = False
    End Sub

    ''' <summary>
    ''' The text is selected in full on focus entry only when no mouse button is held on the box.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt.Enter
        If mMouseDownFlag Then
        Else
            txt.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Arrow and page keys move the row selection while focus stays in the text box; paging moves
    ''' by the number of fully displayed rows.
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                SelectPrevRow(1)
                e.Handled = True
            Case Keys.Down
                SelectNextRow(1)
                e.Handled = True
            Case Keys.PageUp
                SelectPrevRow(dg.DisplayedRowCount(False))
                e.Handled = True
            Case Keys.PageDown
                SelectNextRow(dg.DisplayedRowCount(False))
                e.Handled = True
        End Select
    End Sub

    Private Sub txt_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt.MouseDoubleClick
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' Typed text immediately becomes the current Player (raising ValueChanged on each keystroke)
    ''' and narrows the rows; the selection is cleared before filtering.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt.TextChanged
        If mEntryLock Then
            Exit Sub
        End If
        Dim txtValue As String = txt.Text
        ClearSelection()
        ChangePlayer(txtValue)
        Filter = txtValue
    End Sub

    Private Sub txt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt.KeyPress
        ' Enter tries, in order: the single selected visible row, a number typed in the box, the
        ' single visible row, then an exact name lookup. If none gives a player, nothing is
        ' committed but the key is still consumed.
        If e.KeyChar = vbCr Then
            Dim txtValue As String = txt.Text
            Dim player As CPlayer = Nothing
            If player Is Nothing Then
                Dim pl As List(Of CPlayer) = SelectedPlayerList
                If pl.Count = 1 Then
                    player = pl(0)
                End If
            End If
            Dim numStr As String
            Dim num As Integer
            If player Is Nothing AndAlso IsNumeric(txtValue) Then
                ' Leading zeros are removed and wide digits narrowed before parsing, e.g. "007"
                ' becomes "7" and looks up number 7; "000" becomes empty, fails to parse and falls
                ' through to the name steps.
                numStr = StrConv(txtValue.ToLower().Trim().TrimStart("0"c), VbStrConv.Narrow)
                If Integer.TryParse(numStr, num) AndAlso num > 0 Then
                    player = mPlayerManager(num)
                End If
            End If
            If player Is Nothing AndAlso txtValue.Length > 0 Then
                Dim pl As List(Of CPlayer) = VisiblePlayerList
                If pl.Count = 1 Then
                    player = pl(0)
                Else
                    player = mPlayerManager(txtValue)
                End If
            End If
            If player IsNot Nothing Then
                EntryPlayer(player, True)
            End If
            e.Handled = True
        ElseIf e.KeyChar = ChrW(27) Then
            EntryPlayer(mEntryPlayer, True)
            e.Handled = True
        End If
    End Sub

    Private Sub txt_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt.SizeChanged
        ' The surrounding panel stays three pixels taller than the text box whenever its size
        ' changes.
        pnlName.Height = txt.Height + 3
    End Sub

    ''' <summary>
    ''' Negative indexes come from header cells, and double clicks on checkbox columns are ignored
    ''' so that toggling a flag does not commit the player.
    ''' </summary>
    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        If e.ColumnIndex < 0 Then
            Exit Sub
        End If
        ' フラグ系のものは除外
        If dg.Columns(e.ColumnIndex).GetType() Is GetType(DataGridViewCheckBoxColumn) Then
            Exit Sub
        End If
        Dim player As CPlayer = DirectCast(dg.Rows(e.RowIndex).Tag, CPlayer)
        EntryPlayer(player, True)
    End Sub

    Private mPlayer As New CPlayer()
    ''' <summary>
    ''' Nothing is ignored; any other value, even the same object again, replaces the player and
    ''' raises ValueChanged.
    ''' </summary>
    Public Property Player() As CPlayer
        Get
            Return mPlayer
        End Get
        Set(ByVal value As CPlayer)
            If value Is Nothing Then
                Exit Property
            End If
            mPlayer = value
            OnValueChanged(New EventArgs())
        End Set
    End Property

    ''' <summary>
    ''' Copy of the last committed player, restored by Escape.
    ''' </summary>
    Dim mEntryPlayer As New CPlayer()
    ''' <summary>
    ''' Single shared player whose Name is overwritten on every lookup miss, standing for a name
    ''' that is not registered.
    ''' </summary>
    Dim mUnRegiPlayer As New CPlayer()

    Private Sub dg_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg.CellMouseClick
    End Sub

    ''' <summary>
    ''' Delete and Enter act on the first player of SelectedPlayerList; with no visible selected row
    ''' they return before marking the key handled.
    ''' </summary>
    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                Dim pl As List(Of CPlayer) = SelectedPlayerList
                If pl.Count = 0 Then
                    Exit Sub
                End If
                Dim player As CPlayer = pl(0)
                Dim rslt As DialogResult = MessageBox.Show(ParentForm, String.Format("{1}{0}{2}{0}{0}このプレイヤーを削除しますか？", vbCrLf, player.No.ToString("#"), player.Name), "削除確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If rslt = Windows.Forms.DialogResult.OK Then
                    mPlayerManager.RemovePlayer(player)
                End If
                e.Handled = True
            Case Keys.Escape
                dg.ResetSelect()
                e.Handled = True
            Case Keys.Enter
                Dim pl As List(Of CPlayer) = SelectedPlayerList
                If pl.Count = 0 Then
                    Exit Sub
                End If
                Dim player As CPlayer = pl(0)
                EntryPlayer(player, True)
                e.Handled = True
        End Select
    End Sub

End Class
