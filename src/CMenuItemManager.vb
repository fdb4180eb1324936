' Keeps four drop-down menus of the main form in step with lists handed in by the caller: recent
' files, operations with their hidden shortcut-key entries, view windows, and selector list item
' editors. Each Set method first strips the entries of its own item type from its menu, walking
' backwards, then inserts fresh ones at the index GetInsertStartIndex finds and shows or hides the
' separator right after the inserted block. Operation clicks and shortcut keys both end up as
' ActionOperation, the shortcut path going through the shortcut key manager. Selector item clicks
' and view check changes are re-raised as this class's own events. View entries live in
' mViewMenuItemList and are reused across SetViewList calls when names match, so their windows
' survive a reload.
Option Strict On

''' <summary>メニュー項目を管理するクラスです。</summary>
Public Class CMenuItemManager

    ''' <summary>操作を実行する時に呼び出されます。</summary>
    Public Event ActionOperation( _
        ByVal sender As Object, _
        ByVal e As OperationEventArgs)

    ''' <summary>
    ''' Raised both for direct operation menu clicks and for the shortcut key manager's operations,
    ''' so listeners get one event whichever way the operation started.
    ''' </summary>
    Protected Overridable Sub OnActionOperation(ByVal e As OperationEventArgs)
        RaiseEvent ActionOperation(Me, e)
    End Sub

    ''' <summary>セレクタリスト項目メニューをクリックした時に呼び出されます。</summary>
    Public Event SelectorListItemMenuItemClick( _
        ByVal sender As Object, _
        ByVal e As SelectorListItemEventArgs)

    ''' <summary>
    ''' Relayed from each SelectorListItemMenuItem's MenuItemClick; sender becomes this manager and
    ''' the clicked item travels in e.
    ''' </summary>
    Protected Overridable Sub OnSelectorListItemMenuItemClick(ByVal e As SelectorListItemEventArgs)
        RaiseEvent SelectorListItemMenuItemClick(Me, e)
    End Sub

    ''' <summary>ビューの表示・非表示が変わった時に呼び出されます。</summary>
    Public Event ViewFormVisibleChanged( _
        ByVal sender As Object, _
        ByVal e As EventArgs)

    ''' <summary>
    ''' Relayed from CheckedChanged of the view entries with e unchanged, so listeners must read the
    ''' states themselves, for example through IsShowAllViewForms or IsHideAllViewForms.
    ''' </summary>
    Protected Overridable Sub OnViewFormVisibleChanged(ByVal e As EventArgs)
        RaiseEvent ViewFormVisibleChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Declared WithEvents so that its ActionOperation reaches mShortcutKeyManager_ActionOperation
    ''' below.
    ''' </summary>
    Private WithEvents mShortcutKeyManager As CShortcutKeyManager
#Region "メニュー"
    ''' <summary>
    ''' The menus come from the caller; only entries of this class's item types are ever added or
    ''' removed, and every other entry, such as separators or fixed commands, stays where it is and
    ''' can serve as an insertion anchor.
    ''' </summary>
    Private mMainForm As frmMain
    Private mRecentFilesMenu As ToolStripMenuItem
    Private mOperationMenu As ToolStripMenuItem
    Private mVisibleMenu As ToolStripMenuItem
    Private mToolMenu As ToolStripMenuItem

#End Region

    ''' <summary>
    ''' メニュー項目を管理するクラスのインスタンスを初期化します。
    ''' </summary>
    Public Sub New( _
            ByVal mainForm As frmMain, _
            ByVal recentFilesMenu As ToolStripMenuItem, _
            ByVal operationMenu As ToolStripMenuItem, _
            ByVal visibleMenu As ToolStripMenuItem, _
            ByVal toolMenu As ToolStripMenuItem)

        mMainForm = mainForm
        mRecentFilesMenu = recentFilesMenu
        mOperationMenu = operationMenu
        mVisibleMenu = visibleMenu
        mToolMenu = toolMenu

        ' Created after the menus are stored and handed this instance; SetOperationItemList and
        ' the shortcut handler rely on it being set.
        mShortcutKeyManager = New CShortcutKeyManager(Me)

    End Sub

    ''' <summary>ファイルメニューに履歴リストを設定します。</summary>
    Public Sub SetRecentFilePathList(ByVal recentFilePathList As List(Of String))

        '既存の項目を削除する
        With mRecentFilesMenu
            ' Walked from the end so RemoveAt does not shift the indexes still to be visited; only
            ' RecentFileMenuItem entries are removed.
            Dim n As Integer = .DropDownItems.Count
            For i As Integer = n - 1 To 0 Step -1
                Dim o As Object = .DropDownItems(i)
                If TypeOf o Is RecentFileMenuItem Then
                    .DropDownItems.RemoveAt(i)
                End If
            Next
        End With

        '新しい項目を挿入する
        Dim istart As Integer = GetInsertStartIndex(mRecentFilesMenu, Nothing, Nothing)
        ' With no anchor given, GetInsertStartIndex returns 0, so recent files always go to the
        ' top of the drop-down, ahead of any remaining entries.
        Dim inext As Integer = istart
        With recentFilePathList
            Dim n As Integer = .Count
            For i As Integer = 0 To n - 1
                Dim recentFilePath As String = .Item(i)
                ' An exception while checking or building one entry skips only that path; the loop
                ' goes on with the next one.
                Try
                    If My.Computer.FileSystem.FileExists(recentFilePath) Then
                        ' The number comes from the position in the list, not from how many
                        ' entries are shown, so a missing file leaves a gap: for paths A, B, C
                        ' where B no longer exists, the menu shows &1 A and &3 C.
                        Dim mi As New RecentFileMenuItem(mMainForm, i + 1, recentFilePath)
                        mRecentFilesMenu.DropDownItems.Insert(inext, mi)
                        inext += 1
                    End If
                Catch ex As Exception
                End Try
            Next
        End With

        ' Enabled only when at least one path was inserted; an empty list, or one where no file
        ' exists, disables the menu.
        mRecentFilesMenu.Enabled = inext > istart

    End Sub

    ''' <summary>操作メニューに操作項目リストを設定します。</summary>
    Public Sub SetOperationItemList( _
            ByVal operationItemList As List(Of COperationItem), _
            ByVal miNext As Object)

        'ショートカットキーマネージャに項目リストを設定する
        '※ショートカットキーマネージャに項目リストを設定すると
        '※ショートカットキーリストが作成される
        mShortcutKeyManager.SetOperationItemList(operationItemList)

        'メニュー項目を更新する

        'メニューの項目をいったんすべて削除する
        With mOperationMenu
            ' Both operation entries and shortcut key entries are removed, each with its handler
            ' detached first so a discarded item no longer calls into this manager; the reverse
            ' walk keeps the remaining indexes valid.
            Dim n As Integer = .DropDownItems.Count
            For i As Integer = n - 1 To 0 Step -1
                Dim miCur As Object = .DropDownItems(i)
                If TypeOf miCur Is OperationMenuItem Then
                    'COperationMenuItem の場合
                    Dim mi As OperationMenuItem = DirectCast(miCur, OperationMenuItem)
                    RemoveHandler mi.ActionOperation, AddressOf OperationMenuItem_ActionOperation
                    .DropDownItems.RemoveAt(i)

                ElseIf TypeOf miCur Is ShortcutKeyMenuItem Then
                    'CShortcutKeyMenuItem の場合
                    Dim mi As ShortcutKeyMenuItem = DirectCast(miCur, ShortcutKeyMenuItem)
                    RemoveHandler mi.ShortcutKeyPress, AddressOf ShortcutKeyMenuItem_ShortcutKeyPress
                    .DropDownItems.RemoveAt(i)

                End If
            Next
        End With

        'COperationMenuItem を追加する
        Dim istart As Integer = GetInsertStartIndex(mOperationMenu, Nothing, miNext)
        ' New entries go just before miNext, or at the end of the drop-down if miNext is not found
        ' in it.
        Dim inext As Integer = istart
        For Each o As COperationItem In operationItemList

            ' An item needs both Use and MenuItemVisible to get an entry, so the Visible setting
            ' made inside OperationMenuItem always comes out True for the entries built here.
            If Not o.Use Then
                'このアプリケーションでは使用しないものであれば、
                '処理は行わない
                Continue For
            End If

            If Not o.MenuItemVisible Then
                '非表示設定のものであれば、メニュー生成は行わない
                Continue For
            End If

            '項目を生成する
            With mOperationMenu
                Dim mi As New OperationMenuItem(o)
                AddHandler mi.ActionOperation, AddressOf OperationMenuItem_ActionOperation
                .DropDownItems.Insert(inext, mi)
                inext += 1
            End With
        Next

        'セパレータの表示を更新する
        '・1項目以上なら表示する
        With mOperationMenu
            ' The separator right after the block is shown only when at least one operation entry
            ' was inserted; for example istart = 2 with no usable items leaves inext = 2 and hides
            ' it. This runs before the shortcut key entries go in, so they do not count.
            If inext < .DropDownItems.Count Then
                Dim o As Object = .DropDownItems(inext)
                If TypeOf o Is ToolStripSeparator Then
                    DirectCast(o, ToolStripSeparator).Visible = inext > istart
                End If
            End If
        End With

        'メニューの有効状態を更新する
        mOperationMenu.Enabled = mOperationMenu.DropDownItems.Count >= 1

        'CShortcutKeyMenuItem を追加する
        Dim shortcutKeyList As List(Of CShortcutKey) = mShortcutKeyManager.ShortcutKeyList
        ' This list is read after the manager's SetOperationItemList has built it. Each
        ' ShortcutKeyMenuItem is hidden but carries its key combination, and it is inserted at
        ' inext, between the operation entries and the separator.
        For Each shortcutKey As CShortcutKey In shortcutKeyList

            'CShortcutKeyMenuItem を生成する
            With mOperationMenu
                Dim mi As New ShortcutKeyMenuItem(shortcutKey)
                AddHandler mi.ShortcutKeyPress, AddressOf ShortcutKeyMenuItem_ShortcutKeyPress
                .DropDownItems.Insert(inext, mi)
                inext += 1
            End With
        Next

    End Sub

    ''' <summary>表示メニューにビューリストを設定します。</summary>
    Public Sub SetViewList( _
            ByVal viewList As List(Of CView), _
            ByVal miNext As Object)

        '今のビューフォームメニューを取得する
        Dim st As SelectorTable = mMainForm.st
        ' A copy of the current list; every reused item is removed from this copy, so what remains
        ' after the loop belongs to views that are gone or no longer used, and those get closed.
        Dim prevMenuItemList As List(Of ViewMenuItem) = Me.GetViewMenuItemList()

        'まず新しいリスト、つまり流用するメニュー項目を入れるリストを作る
        Dim newMenuItemList As New List(Of ViewMenuItem)
        For Each view As CView In viewList

            'このアプリケーションでは使用しないものであれば、
            '処理は行わない
            If Not view.Use Then Continue For

            ' Matching is by view name only; the first entry with that name is reused and its form
            ' is given the new view and selector table, so the window stays open across a reload.
            Dim matchFlag As Boolean = False
            For Each menuItem As ViewMenuItem In mViewMenuItemList
                If menuItem.ViewName = view.Name Then
                    'ビューが一致した ⇒ 新しいリストに登録する
                    '古い方（prevMenuItemList）は後で削る
                    '取っておける
                    '同時にビューを設定する
                    menuItem.ViewForm.SetView(view, st)
                    ' An unchecked entry's form is shown and at once hidden, so it gets created
                    ' and loaded while staying invisible; through ViewMenuItem's VisibleChanged
                    ' sync the check ends up False again. A reused entry still has its
                    ' CheckedChanged handler, so this toggle also raises ViewFormVisibleChanged
                    ' for it.
                    If Not menuItem.Checked Then
                        menuItem.ViewForm.Show()
                        menuItem.ViewForm.Hide()
                    End If
                    newMenuItemList.Add(menuItem)
                    prevMenuItemList.Remove(menuItem)
                    matchFlag = True
                    Exit For
                End If
            Next

            If Not matchFlag Then
                ' ビューが一致しない ⇒ 新しい項目を生成して、新しいリストに登録
                Dim menuItem As New ViewMenuItem(Me.mMainForm, st, view)
                ' A new entry can already be checked, because its constructor shows the form when
                ' the saved settings ask for it or hold nothing for that view.
                If Not menuItem.Checked Then
                    menuItem.ViewForm.Show()
                    menuItem.ViewForm.Hide()
                End If
                ' Attached only after the Show/Hide above, so that toggle raises no
                ' ViewFormVisibleChanged for a new entry.
                AddHandler menuItem.CheckedChanged, AddressOf ViewMenuItem_CheckedChanged
                newMenuItemList.Add(menuItem)
            End If
        Next

        'リストのすり替え
        Me.mViewMenuItemList = newMenuItemList

        'ここまでくると古い方として残っているのは
        '・操作するには閉じた方がいい
        'ものであるから、閉じる
        Me.CloseViewForms(prevMenuItemList)

        'メニューを更新する
        UpdateVisibleMenuItem(miNext)

    End Sub

    ''' <summary>ビューフォームメニュー項目を取得します。</summary>
    Public Function GetViewMenuItemList() As List(Of ViewMenuItem)

        ' Returns a new list holding the same entries, so callers can add or remove without
        ' touching mViewMenuItemList; the ViewMenuItem objects themselves are shared.
        Dim n As New List(Of ViewMenuItem)
        For Each menuItem As ViewMenuItem In mViewMenuItemList
            n.Add(menuItem)
        Next
        Return n

    End Function

    ''' <summary>表示メニュー項目に表示項目を更新します。</summary>
    Private Sub UpdateVisibleMenuItem(ByVal miNext As Object)

        '追加するものを調べる
        Dim viewMenuItemList As List(Of ViewMenuItem) = GetViewMenuItemList()

        ' Every ViewMenuItem is taken out and the current list is reinserted, so entries dropped
        ' by SetViewList leave the menu and the rest appear in list order.
        With mVisibleMenu

            'ビューフォームメニューをいったん抜く
            Dim delViewMenuItemList As New List(Of ViewMenuItem)
            ' Collected first and removed in a second loop, because removing from DropDownItems
            ' while For Each walks it would break the enumeration.
            For Each o As Object In .DropDownItems
                If TypeOf o Is ViewMenuItem Then
                    delViewMenuItemList.Add(DirectCast(o, ViewMenuItem))
                End If
            Next
            For Each menuItem As ViewMenuItem In delViewMenuItemList
                .DropDownItems.Remove(menuItem)
            Next

            'ビューフォームメニューを挿入する
            Dim istart As Integer = GetInsertStartIndex(mVisibleMenu, Nothing, miNext)
            Dim inext As Integer = istart
            For Each menuItem As ViewMenuItem In viewMenuItemList
                .DropDownItems.Insert(inext, menuItem)
                inext += 1
            Next

            'セパレータを設定する
            If inext < .DropDownItems.Count Then
                ' As in the other menus, the separator after the view block is shown only when at
                ' least one view entry was inserted.
                Dim o As Object = .DropDownItems(inext)
                If TypeOf o Is ToolStripSeparator Then
                    DirectCast(o, ToolStripSeparator).Visible = inext > istart
                End If
            End If

        End With

    End Sub

    ''' <summary>ツールメニューにセレクタリスト項目リストを設定します。</summary>
    Public Sub SetSelectorListItemList( _
            ByVal selectorListItemList As List(Of CSelectorListItem), _
            ByVal miNext As Object)

        '今回分のプロパティメニュー項目をいったん削除する
        With mToolMenu
            ' Only SelectorListItemMenuItem entries are removed, each with its handler detached;
            ' other tool menu entries stay and act as anchors.
            Dim n As Integer = .DropDownItems.Count
            For i As Integer = n - 1 To 0 Step -1
                Dim o As Object = .DropDownItems(i)
                If TypeOf o Is SelectorListItemMenuItem Then
                    Dim mi As SelectorListItemMenuItem = DirectCast(o, SelectorListItemMenuItem)
                    RemoveHandler mi.MenuItemClick, AddressOf SelectorListItemMenuItem_MenuItemClick
                    .DropDownItems.RemoveAt(i)
                End If
            Next
        End With

        '今回分のプロパティメニュー項目を追加する
        Dim istart As Integer = GetInsertStartIndex(mToolMenu, Nothing, miNext)
        Dim inext As Integer = istart
        ' Every item in the list gets an entry; unlike the operation and view lists, there is no
        ' Use filter here.
        For Each selectorListItem As CSelectorListItem In selectorListItemList
            '項目を作成する
            With mToolMenu
                Dim mi As New SelectorListItemMenuItem(mMainForm, selectorListItem)
                AddHandler mi.MenuItemClick, AddressOf SelectorListItemMenuItem_MenuItemClick
                .DropDownItems.Insert(inext, mi)
                inext += 1
            End With
        Next

        'セパレータの表示を更新する
        '１項目より多い場合に表示する
        With mToolMenu
            ' Shown when inext has moved past istart, so one inserted entry is already enough to
            ' show the separator.
            If inext < .DropDownItems.Count Then
                Dim o As Object = .DropDownItems(inext)
                If TypeOf o Is ToolStripSeparator Then
                    DirectCast(o, ToolStripSeparator).Visible = inext > istart
                End If
            End If
        End With

    End Sub

    ''' <summary>ビューフォームメニュー項目を取得します。</summary>
    Private mViewMenuItemList As New List(Of ViewMenuItem)

    ''' <summary>すべてのビューフォームを表示します。</summary>
    Public Sub ShowAllViewForms()
        ' Setting False before True makes CheckedChanged fire even for entries already checked,
        ' since the setter only raises it on a change; each form is therefore hidden and shown
        ' again, and rebuilt by ViewMenuItem if it had been closed and disposed.
        For Each menuItem As ViewMenuItem In mViewMenuItemList
            menuItem.Checked = False
            menuItem.Checked = True
        Next
    End Sub

    ''' <summary>すべてのビューフォームを隠します。</summary>
    Public Sub HideAllViewForms()
        ' Unchecking hides each form through ViewMenuItem.OnCheckedChanged; entries already
        ' unchecked raise nothing.
        For Each menuItem As ViewMenuItem In mViewMenuItemList
            menuItem.Checked = False
        Next
    End Sub

    ''' <summary>すべてのビューフォームを閉じます。</summary>
    Public Sub CloseAllViewForms()
        ' Passes the field itself, so afterwards the list is empty and IsShowAllViewForms and
        ' IsHideAllViewForms both return True until SetViewList fills it again.
        CloseViewForms(mViewMenuItemList)
    End Sub

    ''' <summary>
    ''' Each CheckedChanged handler is detached before its form is closed, so any check change
    ''' caused by the closing does not raise ViewFormVisibleChanged; the list passed in is cleared
    ''' at the end.
    ''' </summary>
    Private Sub CloseViewForms(ByVal viewMenuItemList As List(Of ViewMenuItem))

        With viewMenuItemList
            Dim n As Integer = .Count
            For i As Integer = n - 1 To 0 Step -1
                Dim menuItem As ViewMenuItem = .Item(i)
                RemoveHandler menuItem.CheckedChanged, AddressOf ViewMenuItem_CheckedChanged
                menuItem.CloseForm()
            Next i
            .Clear()
        End With

    End Sub

    ''' <summary>ビューの編集モードフラグを変更する</summary>
    ''' <param name="flag">The flag.</param>
    Public Sub ChangeEditModeFlag(ByVal flag As Boolean)
        For Each menuItem As ViewMenuItem In mViewMenuItemList
            menuItem.ViewForm.EditModeFlag = flag
        Next
    End Sub

    ''' <summary>
    ''' 挿入開始index を取得します。
    ''' </summary>
    ''' <param name="miParent">親メニュー。</param>
    ''' <param name="miPrev">この項目の直後に挿入します。</param>
    ''' <param name="miNext">この項目の直前に挿入します。</param>
    ''' <returns>挿入開始index</returns>
    Private Function GetInsertStartIndex( _
            ByVal miParent As ToolStripMenuItem, _
            ByVal miPrev As Object, _
            ByVal miNext As Object) As Integer

        ' With no anchor at all the block starts at 0. Otherwise the first match decides: miPrev
        ' gives the index after it, and miNext gives its own index, so for entries [X, Separator,
        ' Y] with miNext = Separator the result is 1. If neither anchor is in the drop-down, the
        ' count is returned and entries are appended.
        If miPrev Is Nothing AndAlso miNext Is Nothing Then
            Return 0
        End If

        With miParent
            Dim n As Integer = .DropDownItems.Count
            For index As Integer = 0 To n - 1
                If .DropDownItems(index) Is miPrev Then
                    Return index + 1
                ElseIf .DropDownItems(index) Is miNext Then
                    Return index
                End If
            Next index
        End With

        Return miParent.DropDownItems.Count

    End Function

#Region "内部イベント処理関数"

    ''' <summary>
    ''' Re-raised unchanged, so operation menu clicks and shortcut keys reach listeners through the
    ''' same ActionOperation.
    ''' </summary>
    Private Sub OperationMenuItem_ActionOperation( _
            ByVal sender As Object, _
            ByVal e As OperationEventArgs)
        OnActionOperation(e)
    End Sub

    ''' <summary>
    ''' A press from a hidden shortcut entry is handed to the manager; any ActionOperation it raises
    ''' in turn arrives at mShortcutKeyManager_ActionOperation.
    ''' </summary>
    Private Sub ShortcutKeyMenuItem_ShortcutKeyPress( _
            ByVal sender As Object, _
            ByVal e As ShortcutKeyEventArgs)

        '処理を行う
        If mShortcutKeyManager Is Nothing Then Exit Sub
        mShortcutKeyManager.ActionShortcutKey(e.ShortcutKey)

    End Sub

    Private Sub mShortcutKeyManager_ActionOperation( _
            ByVal sender As Object, _
            ByVal e As OperationEventArgs) _
            Handles mShortcutKeyManager.ActionOperation
        OnActionOperation(e)
    End Sub

    Private Sub SelectorListItemMenuItem_MenuItemClick(ByVal sender As Object, ByVal e As SelectorListItemEventArgs)
        OnSelectorListItemMenuItemClick(e)
    End Sub

    ''' <summary>
    ''' sender is replaced by this manager, so listeners cannot tell from the event which view
    ''' changed.
    ''' </summary>
    Private Sub ViewMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        OnViewFormVisibleChanged(e)
    End Sub

#End Region

    ''' <summary>
    ''' すべてのビューフォームが表示されている（状態になっている）のなら true を返します。
    ''' </summary>
    Public ReadOnly Property IsShowAllViewForms() As Boolean
        Get
            ' An empty list returns True here and in IsHideAllViewForms alike.
            For Each menuItem As ViewMenuItem In mViewMenuItemList
                If Not menuItem.Checked Then Return False
            Next menuItem
            Return True
        End Get
    End Property

    ''' <summary>
    ''' すべてのビューフォームが隠されている（状態になっている）のなら true を返します。
    ''' </summary>
    Public ReadOnly Property IsHideAllViewForms() As Boolean
        Get
            For Each menuItem As ViewMenuItem In mViewMenuItemList
                If menuItem.Checked Then Return False
            Next menuItem
            Return True
        End Get
    End Property

End Class
