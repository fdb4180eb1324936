''' <summary>
''' Builds and manages two rows of Selector controls, one for common items in pnlCommon and one for
''' players in pnlPlayer, from a CEventData, and resolves string ids to a selector and item for
''' reading, writing and focusing values. SetEventData tears down the previous tables and handlers,
''' rebuilds both rows, hands the player selectors a player manager, and fills the combined list
''' that every lookup searches, so it must run before the value, focus and clear methods find
''' anything. Ids that match no selector fall back to a string dictionary, whose changes raise
''' VariableValueChanged. Selector value events are relayed outward, and group changes on common
''' selectors are pushed to every player selector.
''' </summary>
Public Class SelectorTable

#Region "Event"

    ''' <summary>
    ''' Relayed from every selector built by AddControl, including hidden ones, through
    ''' Selector_SelectorItemValueChanged with this table as sender.
    ''' </summary>
    Public Event SelectorItemValueChanged(ByVal sender As Object, ByVal e As SelectorControlEventArgs)

    ''' <summary>
    ''' Overridable so a derived table can intercept the relayed selector event before it is raised.
    ''' </summary>
    Protected Overridable Sub OnSelectorItemValueChanged(ByVal e As SelectorControlEventArgs)
        RaiseEvent SelectorItemValueChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Raised only by the string overload of ChangeValue, when an id that resolves to no selector
    ''' is added to the variable dictionary or changes its stored value there.
    ''' </summary>
    Public Event VariableValueChanged(ByVal sender As Object, ByVal e As VariableEventArgs)

    Protected Overridable Sub OnVariableValueChanged(ByVal e As VariableEventArgs)
        RaiseEvent VariableValueChanged(Me, e)
    End Sub

#End Region

#Region "フィールド"

    ''' <summary>
    ''' Replaced on each SetEventData call and exposed read-only through EventData; the selector
    ''' lists are rebuilt from its selector and item lists.
    ''' </summary>
    Private WithEvents mEventData As CEventData

    '変数
    Private mPlayerItems As CPlayerItems

    '通常セレクタテーブル
    Private mCommonTable As TableLayoutPanel
    ''' <summary>
    ''' Holds the common-row selectors, visible and hidden, in creation order; only these get a
    ''' GroupChanged handler, and SetFont sizes pnlCommon from them.
    ''' </summary>
    Private mNormalSelectorControlList As New List(Of Selector)

    '選手セレクタテーブル
    Private mPlayerTable As TableLayoutPanel
    ''' <summary>
    ''' Holds the player-row selectors; they receive the player manager, group changes from common
    ''' selectors, and the first one answers any id found in the player items.
    ''' </summary>
    Private mPlayerSelectorControlList As New List(Of Selector)

    '全セレクタコントロール
    Private mSelectorControlList As New List(Of Selector)

    '変数辞書
    Private mVariableDictionary As New Dictionary(Of String, String)

    '0から始まるゼッケン番号表示フラグ
    Private mPlayerNumberVisible As Boolean

#End Region

#Region "メソッド"

    ''' <summary>
    ''' Tables and lists stay empty until SetEventData is called.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()
    End Sub

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' The setter pushes the flag to every selector already built, and AddControl reads the stored
    ''' field for new selectors, so the flag takes effect whether it is set before or after
    ''' SetEventData.
    ''' </summary>
    Public Property PlayerNumberVisible() As Boolean
        Get
            Return Me.mPlayerNumberVisible
        End Get
        Set(ByVal value As Boolean)
            For Each ctrl As Selector In Me.mNormalSelectorControlList
                ctrl.PlayerNumberVisible = value
            Next
            For Each ctrl As Selector In Me.mPlayerSelectorControlList
                ctrl.PlayerNumberVisible = value
            Next
            Me.mPlayerNumberVisible = value
        End Set
    End Property

    Public ReadOnly Property EventData() As CEventData
        Get
            Return Me.mEventData
        End Get
    End Property

    '変数辞書
    Public ReadOnly Property VariableDictionary() As Dictionary(Of String, String)
        Get
            Return Me.mVariableDictionary
        End Get
    End Property

#End Region

#Region "パブリックメソッド"

    'イベント
    Public Sub SetEventData(ByVal eventData As CEventData)
        ' Locks on the control itself, as the other public methods do, so a rebuild cannot
        ' interleave with lookups; the control is hidden so the half-built layout is not drawn.
        SyncLock Me
            Me.Visible = False

            'イベントデータと変数辞書を設定
            Me.mEventData = eventData
            ' The cached player items are used later by SetPlayerManager and by id resolution.
            ' Removal runs before adding so old handlers are detached and old controls disposed
            ' before the lists are refilled.
            Me.mPlayerItems = mEventData.PlayerItems

            'いったん通常セレクタを全て削除
            Me.mCommonTable = Me.RemoveControl(Me.pnlCommon, _
                                         Me.mCommonTable, _
                                         Me.mNormalSelectorControlList, _
                                         False)

            '選手セレクタ配置テーブル削除
            Me.mPlayerTable = Me.RemoveControl(Me.pnlPlayer, _
                                         Me.mPlayerTable, _
                                         Me.mPlayerSelectorControlList, _
                                         True)

            '通常セレクタを追加
            Me.mCommonTable = Me.AddControl(Me.pnlCommon, _
                                      Me.mEventData.NormalSelectorList, _
                                      Me.mEventData.NormalSelectorItemList, _
                                      Me.mNormalSelectorControlList, _
                                      False)

            '選手セレクタ追加
            Me.mPlayerTable = Me.AddControl(Me.pnlPlayer, _
                                      Me.mEventData.PlayerSelectorList, _
                                      Me.mEventData.PlayerSelectorItemList, _
                                      Me.mPlayerSelectorControlList, _
                                      True)

            'CPlayerManagerを設定
            Me.SetPlayerManager(mEventData.PlayerManager)

            '全セレクタコントロールリストにセレクタを追加
            Dim selectorFont As Font = Me.Font
            ' Rebuilt after both rows exist, common selectors first, so a Find on this list
            ' returns the common selector when the same ID exists in both rows.
            Me.mSelectorControlList.Clear()

            '通常セレクタをSelectorControlListに追加
            For Each normalSelector As Selector In Me.mNormalSelectorControlList
                ' The returned height is ignored here; only SetFont resizes pnlCommon from it.
                normalSelector.SetFont(selectorFont)
                Me.mSelectorControlList.Add(normalSelector)
            Next

            '選手セレクタをSelectorControlListに追加
            For Each playerSelector As Selector In Me.mPlayerSelectorControlList
                playerSelector.SetFont(selectorFont)
                Me.mSelectorControlList.Add(playerSelector)
            Next

            ' Shown again only after both rows, the player manager and the combined list are in
            ' place.
            Me.Visible = True
        End SyncLock
    End Sub

    'CPlayerManagerを設定
    Public Sub SetPlayerManager(ByVal playerManager As CPlayerManager)
        ' Applies to player selectors only, using the player items cached by the latest
        ' SetEventData; with no player selectors nothing happens.
        SyncLock Me
            '選手セレクタにPlayerManagerを設定
            For Each playerSelector As Selector In Me.mPlayerSelectorControlList
                playerSelector.SetPlayerManager(Me.mPlayerItems, playerManager)
            Next
        End SyncLock
    End Sub

    '指定したテーブルと選択コントロールを削除
    Private Function RemoveControl(ByVal pnl As Panel, _
                                   ByVal removeTable As TableLayoutPanel, _
                                   ByVal selectorControlList As List(Of Selector), _
                                   ByVal usePlayer As Boolean) As TableLayoutPanel
        'セレクタのイベントハンドラを削除
        For Each normalSelector As Selector In selectorControlList
            ' Detaches exactly the handlers AddControl attached; GroupChanged is handled only for
            ' the common row, matching the usePlayer check there.
            RemoveHandler normalSelector.SelectorItemValueChanged, AddressOf Me.Selector_SelectorItemValueChanged
            If usePlayer = False Then
                RemoveHandler normalSelector.GroupChanged, AddressOf Me.NormalSelector_GroupChanged
            End If
        Next
        ' Emptied so AddControl refills it from scratch rather than appending to stale controls.
        selectorControlList.Clear()

        ' The passed table is disposed if present; the function ends up returning Nothing in every
        ' case, which clears the caller's field.
        If removeTable IsNot Nothing Then
            pnl.Controls.Remove(removeTable)
            removeTable.Dispose()
            removeTable = Nothing
        End If

        ' Disposes every remaining child of the panel, such as the hidden panel AddControl
        ' created, walking indexes from the end so RemoveAt does not shift the ones still to
        ' visit.
        With pnl
            Dim count As Integer = .Controls.Count
            Dim ctrl As Control
            For i As Integer = count - 1 To 0 Step -1
                ctrl = .Controls(i)
                .Controls.RemoveAt(i)
                If ctrl IsNot Nothing Then
                    ctrl.Dispose()
                End If
            Next
            ' The loop has already emptied the collection, so this clear leaves it empty.
            .Controls.Clear()
        End With

        Return removeTable
    End Function

    '指定したセレクタコントロールテーブルを構築(通常:False/選手:True)
    Private Function AddControl(ByVal pnl As Panel, _
                                ByVal allSelectorList As List(Of CSelector), _
                                ByVal selectorItemList As List(Of CSelectorItem), _
                                ByVal selectorControlList As List(Of Selector), _
                                ByVal usePlayer As Boolean) As TableLayoutPanel
        ' Builds one fill-docked table with a single row and one column per selector whose Use
        ' flag is True, plus a hidden panel for the rest, and returns the table.
        Dim newTable As New TableLayoutPanel

        Dim renderHeight As Integer = 0 'フォントの高さ

        With newTable
            ' Only selectors marked for use get columns, in their list order; an empty result
            ' gives a table with no columns.
            Dim selectorList As List(Of CSelector) = Me.GetSelectorList(allSelectorList, True)
            Dim itemCount As Integer = selectorList.Count
            .Dock = DockStyle.Fill
            .ColumnCount = itemCount
            .Margin = New Padding(0)
            .Padding = New Padding(0)

            ' Computed over the visible selectors only, so relative columns share percentages
            ' among themselves.
            Dim relWidthSum As Integer = Me.GetRelWidthSum(selectorList)

            ' Ensures exactly one row style taking the full height, whether or not the new table
            ' already has a row style.
            Dim firstRowStyle As New RowStyle(SizeType.Percent, 100.0)
            If 0 < .RowStyles.Count Then
                .RowStyles(0) = firstRowStyle
            Else
                .RowStyles.Add(firstRowStyle)
            End If
            .RowStyles(0) = New RowStyle(SizeType.Percent, 100.0)

            'コントロールをテーブルに追加 ・・・0番目の行にコントロールを追加
            For i As Integer = 0 To itemCount - 1
                Dim selectorItem As CSelector = selectorList(i)

                'セレクタの幅（Columnのサイズを設定）
                Dim colStyle As ColumnStyle
                ' Absolute widths are taken as pixels; other selectors get a percentage of the
                ' relative total, which the table layout applies to space left after absolute
                ' columns.
                If selectorItem.WidthType = CSelector.EWidthType.Absolute Then
                    colStyle = New ColumnStyle(SizeType.Absolute, selectorItem.Width)
                Else
                    ' Example: relative widths 1 and 3 give a sum of 4, so the columns get 25% and
                    ' 75%.
                    Dim per As Single = CSng(CDbl(selectorItem.Width) / CDbl(relWidthSum)) * 100.0F
                    colStyle = New ColumnStyle(SizeType.Percent, per)
                End If
                ' Overwrites an existing style at this index or appends one, keeping styles
                ' aligned with column indexes.
                If i < .ColumnStyles.Count Then
                    .ColumnStyles(i) = colStyle
                Else
                    .ColumnStyles.Add(colStyle)
                End If

                'セレクタコントロールテーブルセルに追加
                Dim cell As New Selector
                ' Set before SetSelectorItem so the selector is in player or common mode when it
                ' receives its item.
                cell.UsePlayer = usePlayer
                cell.SetSelectorItem(selectorItem, selectorItemList)
                ' Only player-row selectors take part in tab order.
                cell.TabStop = usePlayer 'セレクタコントロールのTabStop
                ' Overwritten for each cell, so the height of the last visible selector sizes the
                ' common panel below.
                renderHeight = cell.Height
                cell.Dock = DockStyle.Fill
                cell.Margin = New Padding(2, 0, 2, 0)

                cell.PlayerNumberVisible = Me.mPlayerNumberVisible

                ' With one selector both branches run, leaving that cell with no horizontal margin
                ' at all.
                If i = 0 Then
                    'カーソルマウスがフォーカスできる範囲をエリア全体にするため
                    cell.Margin = New Padding(0, 0, cell.Margin.Right, 0)
                End If
                If i = itemCount - 1 Then
                    'カーソルマウスがフォーカスできる範囲をエリア全体にするため
                    cell.Margin = New Padding(cell.Margin.Left, 0, 0, 0)
                End If

                ' Placed in column i of the only row.
                .Controls.Add(cell, i, 0)

                ' Added in column order, which the combined list and lookups later rely on.
                selectorControlList.Add(cell)
            Next
        End With

        '非表示セレクタコントロールを作成
        Dim hidePnl As New Panel With {.Visible = False}
        ' Selectors with Use False still get controls, in a hidden panel, so their values can be
        ' read, written and cleared and their events relayed.
        Dim hideSelectorList As List(Of CSelector) = Me.GetSelectorList(allSelectorList, False)
        For Each selectorItem As CSelector In hideSelectorList
            Dim cell As New Selector
            cell.UsePlayer = usePlayer
            cell.SetSelectorItem(selectorItem, selectorItemList)
            cell.TabStop = False
            cell.Visible = False
            hidePnl.Controls.Add(cell)
            selectorControlList.Add(cell)
        Next

        ' Handlers are attached to visible and hidden selectors alike, since both are in the list
        ' RemoveControl walks.
        For Each normalSelector As Selector In selectorControlList
            'セレクタのイベントハンドラを追加
            AddHandler normalSelector.SelectorItemValueChanged, AddressOf Me.Selector_SelectorItemValueChanged
            If usePlayer = False Then
                AddHandler normalSelector.GroupChanged, AddressOf Me.NormalSelector_GroupChanged
            End If
        Next

        'セレクタテーブルをパネルに追加
        pnl.Controls.Add(newTable)
        ' The hidden panel belongs to pnl, so the next RemoveControl disposes it with the rest of
        ' the panel's children.
        pnl.Controls.Add(hidePnl)

        ' Only the common panel is sized from the selector height; the player panel keeps its own
        ' height.
        If usePlayer = False Then
            'フォントの高さを設定
            pnl.Height = renderHeight
        End If

        Return newTable
    End Function

    '選択されたテーブルに表示するセレクタリストを取得
    Private Function GetSelectorList(ByVal selectorList As List(Of CSelector), _
                                     ByVal use As Boolean) As List(Of CSelector)
        ' Returns a new list of the selectors whose Use flag equals the argument, preserving input
        ' order.
        Dim useSelectorList As New List(Of CSelector)

        For Each selectorItem As CSelector In selectorList
            If selectorItem.Use = use Then
                useSelectorList.Add(selectorItem)
            End If
        Next

        Return useSelectorList
    End Function

    '相対幅の合計を取得
    Private Function GetRelWidthSum(ByVal selectorList As List(Of CSelector)) As Integer
        ' Only relative columns count; absolute widths never enter the sum.
        Dim relWidthSum As Integer = 0

        For Each selectorItem As CSelector In selectorList
            If selectorItem.WidthType = CSelector.EWidthType.Relative Then
                relWidthSum += selectorItem.Width
            End If
        Next
        ' Clamped to at least 1 so the percentage division in AddControl never divides by zero;
        ' e.g. relative widths of 0 give a sum of 1 and columns of 0%.
        Return Math.Max(1, relWidthSum)
    End Function

    '指定したフォントを設定し、通常セレクタの必要な高さを反映
    Public Sub SetFont(ByVal font As Font)
        ' pnlCommon ends up as tall as the tallest common selector after the font change, or 0
        ' when there are none.
        Dim renderHeight As Integer = 0

        For Each normalSelector As Selector In Me.mNormalSelectorControlList
            renderHeight = Math.Max(renderHeight, normalSelector.SetFont(font))
        Next
        Me.pnlCommon.Height = renderHeight

        For Each playerSelector As Selector In Me.mPlayerSelectorControlList
            playerSelector.SetFont(font)
        Next
    End Sub

    'SelectorAndItemIDを取得
    Private Function GetSelectorAndItemID(ByVal vid As String) As CSelectorAndItemID
        '文字列先頭の[を削る
        If vid.Length > 2 Then
            'vidが[]ありの場合
            vid = vid.Substring(1, vid.Length - 2)
        End If

        'SelectorIDとItemID取得
        Dim splitVid() As String = vid.Split("."c)
        ' Any id longer than two characters loses its first and last character, e.g. "[S1.I2]"
        ' becomes "S1.I2" before splitting.
        Dim itemID As String = ""
        Dim targetSelector As Selector = Nothing
        ' Two or more parts: the first names the selector by ID, the second the item, and further
        ' parts are ignored; e.g. "S1.I2" gives selector S1 and item I2, or no selector if S1 is
        ' unknown.
        If splitVid.Length >= 2 Then
            'vid="SelectorID.ItemID"の場合
            targetSelector = Me.mSelectorControlList.Find(Function(c As Selector) c.ID = splitVid(0))
            itemID = splitVid(1)
        Else
            'Voice,Staff:111,222などの場合
            targetSelector = Me.mSelectorControlList.Find(Function(c As Selector) c.ID = splitVid(0))
            ' A single part that matches a selector's ID addresses that selector with an empty
            ' item id.
            If targetSelector IsNot Nothing Then
                itemID = ""
            Else
                ' Otherwise the single part is treated as an item id and searched in order: a
                ' player item id maps to the first player selector, then common selectors holding
                ' the item, then player selectors holding it.
                itemID = splitVid(0)

                If targetSelector Is Nothing Then
                    'playerId,playerNumberのときはPlayerタブで1つでもSelectorがあればそれを返す
                    If Me.mPlayerItems.IDExists(itemID) AndAlso Me.mPlayerSelectorControlList.Count > 0 Then
                        targetSelector = Me.mPlayerSelectorControlList(0)
                    End If
                    If targetSelector Is Nothing Then
                        'ItemIDのセレクタコントロールを検索
                        targetSelector = Me.mNormalSelectorControlList.Find(Function(c As Selector) c.ItemIDExists(itemID))
                    End If
                    If targetSelector Is Nothing Then
                        'ItemIDのセレクタコントロールを検索
                        targetSelector = Me.mPlayerSelectorControlList.Find(Function(c As Selector) c.ItemIDExists(itemID))
                    End If
                End If
            End If
        End If

        ' Carries the stripped id; the selector is Nothing when no search matched, which callers
        ' treat as a variable.
        Return New CSelectorAndItemID(vid, targetSelector, itemID)
    End Function

    'Selectorの値を取得
    Public Function GetValue(ByVal vid As String) As String
        ' A resolved selector answers with its own value; otherwise the dictionary is keyed by the
        ' id as passed, not the stripped form, and an unknown id yields an empty string.
        SyncLock Me
            Dim selectorAndItemId As CSelectorAndItemID = GetSelectorAndItemID(vid)
            If selectorAndItemId.Selector IsNot Nothing Then
                'Selectorを取得
                Return selectorAndItemId.Selector.Value(selectorAndItemId.ItemID)
            Else
                '変数辞書を使う
                If Me.mVariableDictionary.ContainsKey(vid) = True Then
                    '変数辞書にある場合
                    Return Me.mVariableDictionary(vid)
                Else
                    '無いときは空を返す
                    Return ""
                End If
            End If
        End SyncLock
    End Function

    'vidでフォーカスする
    Public Sub ActionFocus(ByVal vid As String)
        ' An id that resolves to no selector is ignored; variables cannot take focus.
        SyncLock Me
            Dim selectorAndItemId As CSelectorAndItemID = GetSelectorAndItemID(vid)
            If selectorAndItemId.Selector IsNot Nothing Then
                'フォーカスする
                selectorAndItemId.Selector.ActionFocus(selectorAndItemId.ItemID)
            End If
        End SyncLock
    End Sub

    'Selectorの値を変更
    Public Sub ChangeValue(ByVal vid As String, ByVal value As String)
        ' Selector changes raise no VariableValueChanged here; for variables the event fires only
        ' when the id is new or the stored value differs, so writing the same value twice raises
        ' it once.
        SyncLock Me
            Dim selectorAndItemId As CSelectorAndItemID = GetSelectorAndItemID(vid)
            If selectorAndItemId.Selector IsNot Nothing Then
                'Selectorを設定
                selectorAndItemId.Selector.ChangeValue(selectorAndItemId.ItemID, value)
            Else
                '変数辞書を使う
                If Me.mVariableDictionary.ContainsKey(vid) = True Then
                    '変数辞書にある場合
                    If Me.mVariableDictionary(vid) <> value Then
                        Me.mVariableDictionary(vid) = value
                        'Variable値変更イベント
                        Me.OnVariableValueChanged(New VariableEventArgs(vid, value))
                    End If
                Else
                    '無いときは新しく追加&イベント
                    Me.mVariableDictionary.Add(vid, value)
                    'Variable値変更イベント
                    Me.OnVariableValueChanged(New VariableEventArgs(vid, value))
                End If
            End If
        End SyncLock
    End Sub

    'Selectorの値を変更
    Public Sub ChangeValue(ByVal vid As String, ByVal number As Integer)
        ' Unlike the string overload, an unresolved id is ignored and never added to the variable
        ' dictionary.
        SyncLock Me
            Dim selectorAndItemId As CSelectorAndItemID = GetSelectorAndItemID(vid)
            If selectorAndItemId.Selector IsNot Nothing Then
                'Selectorを設定
                selectorAndItemId.Selector.ChangeValue(selectorAndItemId.ItemID, number)
            End If
        End SyncLock
    End Sub

    '全選手クリア
    Public Sub ClearAllPlayers()
        ' Walks the combined list, so hidden selectors are cleared too.
        SyncLock Me
            For Each ctrl As Selector In Me.mSelectorControlList
                ctrl.ClearPlayer()
            Next
        End SyncLock
    End Sub

    '全項目クリア
    Public Sub ClearAllItems()
        ' Variables are cleared after the lock is released; ClearAllVariables takes the same lock
        ' itself.
        SyncLock Me
            For Each ctrl As Selector In Me.mSelectorControlList
                ctrl.ClearAllItems()
            Next
        End SyncLock
        Me.ClearAllVariables()
    End Sub

    '全変数クリア
    Public Sub ClearAllVariables()
        SyncLock Me
            Me.mVariableDictionary.Clear()
        End SyncLock
    End Sub

    '全てのSelectorの値を取得
    Public Function GetAllSelectorData(ByVal labelFlag As Boolean) As List(Of KeyValuePair(Of String, String))
        ' Concatenates each selector's pairs in combined-list order, common row first.
        SyncLock Me
            Dim allData As New List(Of KeyValuePair(Of String, String))
            For Each ctrl As Selector In Me.mSelectorControlList
                allData.AddRange(ctrl.GetAllSelectorData(labelFlag))
            Next
            Return allData
        End SyncLock
    End Function

    '全てのSelectorの値を設定
    Public Sub SetAllSelectorData(ByVal allData As List(Of KeyValuePair(Of String, String)))
        ' Each pair goes through the string ChangeValue, which takes the lock itself; keys that
        ' match no selector become variables and raise VariableValueChanged.
        For Each d As KeyValuePair(Of String, String) In allData
            Me.ChangeValue(d.Key, d.Value)
        Next
    End Sub

    '全Selectorの項目値チェックを更新
    Public Sub UpdateCheckAllSelectorItemValue()
        ' Passes this table to each selector, visible and hidden alike.
        SyncLock Me
            For Each ctrl As Selector In Me.mSelectorControlList
                ctrl.UpdateCheckAllSelectorItemValue(Me)
            Next
        End SyncLock
    End Sub

    '操作項目を実行する
    Public Sub ActionOperation(ByVal operationItem As COperationItem)
        ' Operation types not listed here do nothing.
        Select Case operationItem.OperationType
            Case COperationItem.EOperationType.ClearAllPlayers
                'ClearAllPlayer
                Me.ClearAllPlayers()

            Case COperationItem.EOperationType.ClearAllItems
                'ClearAllItem
                Me.ClearAllItems()

            Case COperationItem.EOperationType.FocusPlayer, _
                 COperationItem.EOperationType.FocusItem
                'FocusPlayer,FocusItem
                Me.ActionFocus(operationItem.TargetID)

            Case COperationItem.EOperationType.SwapPlayerName, _
                COperationItem.EOperationType.SwapItemValue
                'SwapPlayerName,SwapItemValue
                Dim str1 As String = Me.GetValue(operationItem.TargetID1)
                ' Both values are read before either is written so neither is lost; e.g. A="x" and
                ' B="y" end as A="y" and B="x", and unresolved ids swap as variables.
                Dim str2 As String = Me.GetValue(operationItem.TargetID2)
                Me.ChangeValue(operationItem.TargetID1, str2)
                Me.ChangeValue(operationItem.TargetID2, str1)

            ' Clearing writes an empty string, so an unresolved id is stored as an empty variable.
            Case COperationItem.EOperationType.ClearPlayerName, _
                 COperationItem.EOperationType.ClearItemValue
                'ClearPlayerName,ClearItemValue
                Me.ChangeValue(operationItem.TargetID, "")

            Case COperationItem.EOperationType.ChangePlayerName, _
                 COperationItem.EOperationType.ChangeItemValue
                'ChangePlayerName,ChangeItemValue
                Me.ChangeValue(operationItem.TargetID, operationItem.Value)

            ' Uses the integer overload, so targets that resolve to no selector are ignored.
            Case COperationItem.EOperationType.ChangeItemIndex, _
                COperationItem.EOperationType.ChangeItemNumber
                'ChangeItemIndex,ChangeItemNumber
                Me.ChangeValue(operationItem.TargetID, operationItem.Number)
        End Select
    End Sub

#End Region

#Region "イベントハンドラ"

    ''' <summary>
    ''' Reapplies the control's font to every selector and resizes the common panel whenever the
    ''' font changes.
    ''' </summary>
    Private Sub SelectorTable_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        Me.SetFont(Me.Font)
    End Sub

    'セレクタアイテム値変更イベント
    Private Sub Selector_SelectorItemValueChanged(ByVal sender As Object, ByVal e As SelectorControlEventArgs)
        ' The originating selector is not passed on; listeners see this table as sender and must
        ' rely on the event arguments.
        Me.OnSelectorItemValueChanged(e)
    End Sub

    '通常セレクタGroupセレクタ変更時
    Private Sub NormalSelector_GroupChanged(ByVal sender As Object, ByVal e As GroupEventArgs)
        '選手セレクタリスト
        For Each playerSelector As Selector In Me.mPlayerSelectorControlList
            ' Every player selector receives the group id and group from the common selector that
            ' changed.
            playerSelector.ChangeGroup(e.ID, e.Group)
        Next
    End Sub

#End Region

End Class

#Region "イベント引数"

'Variable値変更イベント引数
Public Class VariableEventArgs
    Inherits System.EventArgs

    ''' <summary>
    ''' Holds the variable id exactly as passed to ChangeValue, along with its new value.
    ''' </summary>
    Public Sub New(ByVal vid As String, ByVal value As String)
        Me.mVid = vid
        Me.mValue = value
    End Sub

    Private mVid As String  'VID
    Public ReadOnly Property Vid() As String
        Get
            Return Me.mVid
        End Get
    End Property

    Private mValue As String 'value
    Public ReadOnly Property Value() As String
        Get
            Return Me.mValue
        End Get
    End Property
End Class

#End Region
