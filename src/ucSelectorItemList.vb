''' <summary>
''' Shows a list of selector items in the grid dg, one row per CSelectorItem, and lets the user add,
''' edit, copy and toggle them. Each row keeps its item object in its Tag, and the first four cells
''' show Use, ID, type and Name. SetSelectorItemList fills the grid and GetSelectorItemList reads
''' the Tags back. The add, edit and copy actions arrive as events from dgc, and the Insert, Enter
''' and Delete keys and double-clicks send users to those same actions. The selection is cleared on
''' load, after a refill and when focus leaves.
''' </summary>
Public Class ucSelectorItemList
    Implements ICustomDataGridView

    ''' <summary>
    ''' Used as the prefix for generated IDs. With caption "Btn", new items are named "BtnItem1",
    ''' "BtnItem2" and so on.
    ''' </summary>
    Public Property SelectorItemCaption() As String = ""

    Public ReadOnly Property DataGridView() As DataGridView Implements ICustomDataGridView.DataGridView
        Get
            Return dg
        End Get
    End Property
    Public ReadOnly Property DataGridViewName() As String Implements ICustomDataGridView.DataGridViewName
        Get
            Return Me.Name
        End Get
    End Property
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ClearSelection()
    End Sub
    Public Sub SetSelectorItemList(selectorItemList As List(Of CSelectorItem))
        ' Clearing first makes the given list replace the rows instead of being added to them.
        dg.Rows.Clear()
        For Each selectorItem In selectorItemList
            Call AddSelectorItem(selectorItem)
        Next
        Call ClearSelection()
    End Sub
    Public Function GetSelectorItemList() As List(Of CSelectorItem)
        Dim selectorItemList As New List(Of CSelectorItem)

        ' The result comes from the row Tags, not the cell text. The empty Catch skips a row whose
        ' Tag holds some other type.
        For Each row As DataGridViewRow In dg.Rows
            Try
                Dim selectorItem As CSelectorItem = DirectCast(row.Tag, CSelectorItem)
                selectorItemList.Add(selectorItem)
            Catch ex As Exception
            End Try
        Next
        Return selectorItemList
    End Function
    Private Function AddSelectorItem(selectorItem As CSelectorItem) As Integer
        Dim rowIndex As Integer = dg.Rows.Add()
        Call SetSelectorItem(dg.Rows(rowIndex), selectorItem)
        Return rowIndex
    End Function
    Private Sub SetSelectorItem(rowItem As DataGridViewRow, selectorItem As CSelectorItem)
        ' Values fill the cells in column order: Use check, ID, type text, Name.
        rowItem.SetValues(selectorItem.Use, selectorItem.ID, selectorItem.ItemType.ToString(), selectorItem.Name)
        rowItem.Tag = selectorItem
    End Sub

    Private Sub dgc_AddButtonClick(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgc.AddButtonClick
        ' The first candidate is RowCount + 1. With three rows and caption "A", it tries "AItem4",
        ' then "AItem5", and so on until no row's item has that ID.
        Dim i As Integer = dg.RowCount
        Dim ID As String = ""
        Dim Name As String = ""
        Dim SelectorItemType = CSelectorItem.ESelectorItemType.Label
        While True
            i += 1
            ID = $"{SelectorItemCaption}Item{i}"
            Name = ID
            For Each row As DataGridViewRow In dg.Rows
                Try
                    Dim selectorItem As CSelectorItem = DirectCast(row.Tag, CSelectorItem)
                    If (selectorItem.ID = ID) Then
                        ' Leaves the row scan and tries the next number. Exit While is reached
                        ' only when no row matched.
                        Continue While
                    End If
                Catch ex As Exception
                End Try
            Next
            Exit While
        End While
        Dim itemToAdd As CSelectorItem
        Select Case SelectorItemType
            Case CSelectorItem.ESelectorItemType.Switch
                itemToAdd = New CSelectorSwitchItem
            Case CSelectorItem.ESelectorItemType.List
                itemToAdd = New CSelectorListItem
            Case CSelectorItem.ESelectorItemType.Number
                itemToAdd = New CSelectorNumberItem
            Case CSelectorItem.ESelectorItemType.Text
                itemToAdd = New CSelectorTextItem
            Case Else
                ' A label item also gets its Text set to the generated ID.
                itemToAdd = New CSelectorLabelItem With {
                    .Text = ID
                }
        End Select
        With itemToAdd
            .ID = ID
            .Name = Name
        End With
        Dim RowIndex As Integer
        RowIndex = AddSelectorItem(itemToAdd)
        ' Cell 1 is the ID column, so the new row becomes the current row.
        dg.CurrentCell = dg.Rows(RowIndex).Cells(1)
        dg.Focus()
        e.Cancel = True
    End Sub
    Private Sub dgc_EditButtonClick(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgc.EditButtonClick
        Dim row As DataGridViewRow = dg.CurrentRow
        If (row Is Nothing) Then
            Return
        End If
        Dim selectorItem As CSelectorItem = DirectCast(row.Tag, CSelectorItem)
        Using dlg = New frmSelectorItemEdit(selectorItem)
            Dim ret As DialogResult = dlg.ShowDialog(Me)
            ' The row is rewritten from the dialog's item only on OK. Cancelling leaves the row as
            ' it was.
            If (ret = DialogResult.OK) Then
                Call SetSelectorItem(row, dlg.SelectorItem)
            End If
        End Using
        row.Selected = True
        dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dgc_CopyButtonClick(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgc.CopyButtonClick
        Dim selectedRow As DataGridViewRow = dg.CurrentRow
        If (selectedRow Is Nothing) Then
            Return
        End If
        ' Cloning gives the copy its own object, so editing it does not change the source row's
        ' item.
        Dim selectorItem As CSelectorItem = DirectCast(selectedRow.Tag, CSelectorItem).Clone
        Dim ID As String = selectorItem.ID
        Dim newID As String = ID
        Dim idNumber As Integer = 0
        ' The suffix is added to the source's full ID. If "Sw" and "Sw_1" both exist, copying "Sw"
        ' gives "Sw_2", and copying "Sw_1" gives "Sw_1_1".
        While True
            idNumber += 1
            newID = $"{ID}_{idNumber}"
            For Each row As DataGridViewRow In dg.Rows
                Try
                    Dim si As CSelectorItem = DirectCast(row.Tag, CSelectorItem)
                    If (si.ID = newID) Then
                        Continue While
                    End If
                Catch ex As Exception
                End Try
            Next
            Exit While
        End While
        selectorItem.ID = newID
        Dim i As Integer = selectedRow.Index
        ' Inserting at the source row's index puts the copy just above the source and pushes the
        ' source down one row.
        dg.Rows.Insert(i)
        Call SetSelectorItem(dg.Rows(i), selectorItem)
        dg.Focus()
        e.Cancel = True
    End Sub
    Private Sub dg_CellCheckedChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellCheckedChanged
        Dim RowItem As DataGridViewRow = Me.dg.Rows(e.RowIndex)
        ' Skips rows that have no item yet.
        If (RowItem.Tag Is Nothing) Then
            Return
        End If
        Dim selectorItem As CSelectorItem = DirectCast(RowItem.Tag, CSelectorItem)
        Dim cell As DataGridViewCheckBoxCell = DirectCast(RowItem.Cells(e.ColumnIndex), DataGridViewCheckBoxCell)
        ' Only column 0, the Use check, is written back to the item, so GetSelectorItemList
        ' returns the ticked state.
        Select Case e.ColumnIndex
            Case 0
                Dim use As Boolean = DirectCast(cell.Value, Boolean)
                If (selectorItem.Use <> use) Then
                    selectorItem.Use = use
                End If
        End Select
    End Sub
    Public Sub ClearSelection()
        dg.ClearSelection()
        ' With no current cell, CurrentRow is Nothing, so the edit and copy handlers return
        ' without acting.
        dg.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' フォーカスを失ったときの処理
    ''' </summary>
    Private Sub Control_Leave(sender As Object, e As EventArgs) Handles MyBase.Leave
        ' Leaving focus clears the current row, so a later Enter or copy needs a new selection.
        Call ClearSelection()
    End Sub
    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                dgc.PerformAddButtonClick()
                e.SuppressKeyPress = False
            Case Keys.Enter
                dgc.PerformEditButtonClick()
                ' Enter is suppressed so the grid does not also move down a row while the edit
                ' dialog opens.
                e.SuppressKeyPress = True
            Case Keys.Delete
                dgc.PerformDelButtonClick()
                e.SuppressKeyPress = False
        End Select
    End Sub

    Private Sub dg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' Clicks on a header give an index of -1, and these are ignored.
        If (e.ColumnIndex < 0) Then
            Return
        End If
        If (e.RowIndex < 0) Then
            Return
        End If
        dgc.PerformEditButtonClick()
    End Sub
End Class
