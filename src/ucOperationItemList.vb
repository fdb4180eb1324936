''' <summary>
''' Shows a list of COperationItem objects in a grid, one row per item, with each row's Tag holding
''' the item so GetOperationItemList can read the items back in row order. SetOperationItemList
''' loads the hotkey setting and the rows. AddOperationItem and SetOperationItem are the shared path
''' that writes an item's values into a row. Add, edit and copy requests arrive as dgc button
''' events, which the Insert, Enter and Delete keys and cell double-clicks also raise, while
''' checkbox changes write straight back into the tagged item.
''' </summary>
Public Class ucOperationItemList

    Implements ICustomDataGridView
    Public ReadOnly Property DataGridView() As System.Windows.Forms.DataGridView Implements ICustomDataGridView.DataGridView
        Get
            Return dg
        End Get
    End Property

    Public ReadOnly Property DataGridViewName() As String Implements ICustomDataGridView.DataGridViewName
        Get
            Return Me.Name
        End Get
    End Property

    Private mPlayerVidList As New List(Of String)
    Private mItemVidList As New List(Of String)

    ''' <summary>
    ''' Mirrors the configured hotkey setting. While it is False, the hotkey column of each row
    ''' written afterwards is shaded; it starts True, so rows written before SetOperationItemList
    ''' runs are unshaded.
    ''' </summary>
    Private mHotkeyFlag As Boolean = True

    ''' <summary>
    ''' コントロールロード時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClearSelection()
    End Sub

    Public Sub SetOperationItemList(ByVal operationList As List(Of COperationItem), ByVal playerVidList As List(Of String), ByVal itemVidList As List(Of String))

        ' Read before any rows are written, because SetOperationItem uses it to shade column 4.
        mHotkeyFlag = App.Config.Safety.HotKeyFlag
        dgc.Message = IIf(mHotkeyFlag, "", "ホットキーは設定で未使用になっています")

        SetVidList(playerVidList, itemVidList)

        ' Rows are rebuilt from scratch so repeated calls do not accumulate, and ClearSelection
        ' then leaves no row current.
        dg.Rows.Clear()
        For Each item As COperationItem In operationList
            AddOperationItem(item)
        Next
        ClearSelection()

    End Sub

    Public Function GetOperationItemList() As List(Of COperationItem)
        Dim resultList As New List(Of COperationItem)
        ' Rows come back in display order, so copies and edits appear in the result. The items are
        ' the tagged objects themselves, which the checkbox handler changes in place.
        For Each row As DataGridViewRow In dg.Rows
            Try
                Dim item As COperationItem = DirectCast(row.Tag, COperationItem)
                resultList.Add(item)
            Catch ex As Exception

            End Try
        Next
        Return resultList
    End Function

    Public Sub SetVidList(ByVal playerVidList As List(Of String), ByVal itemVidList As List(Of String))
        ' The references are kept as given and are only read when the edit dialog opens.
        mPlayerVidList = playerVidList
        mItemVidList = itemVidList
    End Sub

    Private Function AddOperationItem(ByVal item As COperationItem) As Integer
        Dim insertIndex As Integer = dg.Rows.Add()
        SetOperationItem(dg.Rows(insertIndex), item)
        Return insertIndex
    End Function

    Private Sub SetOperationItem(ByVal rowItem As DataGridViewRow, ByVal item As COperationItem)
        ' Color.Empty keeps the default cell colour, and the darker system colour marks hotkeys as
        ' unused.
        Dim hotkeyColor As Color = IIf(mHotkeyFlag, Color.Empty, SystemColors.ControlDarkDark)
        ' The value order fixes the column layout: 0 Use, 1 Name, 2 MenuItemVisible, 3 shortcut
        ' key text, 4 hotkey text. The Tag must be set for each row because every handler and
        ' GetOperationItemList read the item from it.
        rowItem.SetValues(item.Use, item.Name, item.MenuItemVisible, item.ShortcutKey.ToString, item.HotKey.ToString)
        rowItem.Cells(4).Style.BackColor = hotkeyColor
        rowItem.Tag = item
    End Sub

    ''' <summary>
    ''' チェックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dg_CellCheckedChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dg.CellCheckedChanged
        ' Rows without a Tag are ignored.
        If dg.Rows(e.RowIndex).Tag Is Nothing Then Exit Sub
        Dim item As COperationItem = DirectCast(dg.Rows(e.RowIndex).Tag, COperationItem)
        Dim cell As DataGridViewCheckBoxCell = DirectCast(dg.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell)
        ' Only columns 0 and 2 are mapped to item properties, and a property is written only when
        ' the cell value differs from it.
        Select Case e.ColumnIndex
            Case 0
                Dim value As Boolean = CBool(cell.Value)
                If item.Use = Not value Then
                    item.Use = value
                End If
            Case 2
                Dim value As Boolean = CBool(cell.Value)
                If item.MenuItemVisible = Not value Then
                    item.MenuItemVisible = value
                End If
        End Select
    End Sub

    Private Sub dgc_AddButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgc.AddButtonClick
        Dim maxIndex As Integer = dg.RowCount
        Dim nextIndex As Integer = 0
        ' New entries always start as ClearAllPlayers, named by that type's text, and are appended
        ' as the last row with the Name cell made current.
        Dim operationType As COperationItem.EOperationType = COperationItem.EOperationType.ClearAllPlayers
        Dim insertItemName As String = COperationItem.GetOperationTypeText(operationType)
        Dim item As COperationItem = New COperationItem With {.Name = insertItemName, .OperationType = operationType}
        Dim currentRow As DataGridViewRow = dg.CurrentRow
        Dim insertIndex As Integer = AddOperationItem(item)
        dg.CurrentCell = dg.Rows(insertIndex).Cells(1)
        dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dgc_EditButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgc.EditButtonClick
        Dim row As DataGridViewRow = dg.CurrentRow
        If row Is Nothing Then Exit Sub

        Dim item As COperationItem = DirectCast(row.Tag, COperationItem)
        Using ofe As frmOperationItemEdit = New frmOperationItemEdit(mPlayerVidList, mItemVidList, item)

            Dim result As System.Windows.Forms.DialogResult = ofe.ShowDialog(Me)
            If result = System.Windows.Forms.DialogResult.OK Then
                ' The row is rewritten only on OK, and its Tag is replaced by the dialog's item,
                ' so GetOperationItemList then returns that object.
                Call SetOperationItem(row, ofe.OperationItem)
            End If
        End Using
        row.Selected = True
        dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dgc_CopyButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgc.CopyButtonClick
        Dim currentRow As DataGridViewRow = dg.CurrentRow
        If currentRow Is Nothing Then Exit Sub
        ' The copy is built from the item's Clone and renamed below before it is placed in the
        ' grid.
        Dim item As COperationItem = DirectCast(currentRow.Tag, COperationItem).Clone
        Dim baseName As String = item.Name
        Dim testStr As String = baseName
        Dim seqNo As Integer = 0
001:
        ' Suffixes are tried from 1 upward until no row's item has that name. For example, copying
        ' Foo while Foo_1 exists tries Foo_1, finds it, jumps back and settles on Foo_2. The base
        ' name always gets a suffix, even when it is unique.
        seqNo += 1
        testStr = String.Format("{0}_{1}", baseName, seqNo)
        For Each row As DataGridViewRow In dg.Rows
            Try
                Dim item2 As COperationItem = DirectCast(row.Tag, COperationItem)
                If item2.Name = testStr Then
                    GoTo 001
                End If
            Catch ex As Exception

            End Try
        Next
        With item
            .Name = testStr
        End With
        Dim insertIndex As Integer = currentRow.Index
        ' Inserting at the current row's index puts the copy above the original, which moves down
        ' one row.
        dg.Rows.Insert(insertIndex)
        SetOperationItem(dg.Rows(insertIndex), item)
        dg.Focus()
        e.Cancel = True
    End Sub

    Public Sub ClearSelection()
        dg.ClearSelection()
        ' Clearing CurrentCell as well makes CurrentRow Nothing, so edit and copy do nothing until
        ' a row is picked again.
        dg.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' コントロールからフォーカスが失われた時に選択をクリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Control_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ClearSelection()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            ' Insert and Delete still reach the grid after the button action, while Enter is
            ' suppressed so the grid does not also move to the next row.
            Case Keys.Insert
                'アイテムの挿入
                dgc.PerformAddButtonClick()
                e.SuppressKeyPress = False
            Case Keys.Enter
                '項目編集画面呼び出し
                dgc.PerformEditButtonClick()
                e.SuppressKeyPress = True
            Case Keys.Delete
                '選択アイテム削除
                dgc.PerformDelButtonClick()
                e.SuppressKeyPress = False
        End Select
    End Sub

    Private Sub dg_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' Header cells, whose index is -1, are ignored, and double-clicks on checkbox columns
        ' toggle the box instead of opening the edit dialog.
        If e.ColumnIndex >= 0 Then
            If e.RowIndex < 0 Then Exit Sub
            If TypeOf dg.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
            dgc.PerformEditButtonClick()
        End If
    End Sub
End Class
