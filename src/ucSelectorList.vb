' A user control that lists CSelector objects in the grid dg, one row per selector, with the
' object itself kept in the row's Tag and its fields shown as display columns. SetSelectorList
' fills rows through AddSelector and SetSelector, and GetSelectorList reads the Tags back in
' display order. The add, edit and copy handlers for the dgc button events build, edit or clone
' selectors, write them to rows and then set e.Cancel to True. Insert, Enter, Delete and
' double-click trigger the same dgc buttons. Selection is cleared on load, after each reload and
' when focus leaves the control.
Imports System.ComponentModel

Public Class ucSelectorList
    Implements ICustomDataGridView

    ''' <summary>
    ''' Prefix for the IDs and names that the add handler generates; set it before the user adds
    ''' rows.
    ''' </summary>
    Private mSelectorCaption As String = ""

    ' カスタムコントロール用インタフェース
    Public ReadOnly Property DataGridView As DataGridView Implements ICustomDataGridView.DataGridView
        Get
            ' Hands the inner grid to code that works through ICustomDataGridView.
            Return dg
        End Get
    End Property
    Public ReadOnly Property DataGridViewName As String Implements ICustomDataGridView.DataGridViewName
        Get
            Return Name
        End Get
    End Property

    Public Property SelectorCaption As String
        Get
            Return mSelectorCaption
        End Get
        Set(value As String)
            mSelectorCaption = value
        End Set
    End Property

    ' ------------------------------------------------------------------------
    ' ロード
    ' ------------------------------------------------------------------------
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' No row is current when the control first appears.
        ClearSelection()
    End Sub

    ' ------------------------------------------------------------------------
    ' データの読み込み
    ' ------------------------------------------------------------------------
    Public Sub SetSelectorList(selectorList As List(Of CSelector))
        ' Replaces every existing row; selectorList must not be Nothing, or the For Each throws.
        dg.Rows.Clear()
        For Each selector As CSelector In selectorList
            AddSelector(selector)
        Next

        ClearSelection()
    End Sub

    ' ------------------------------------------------------------------------
    ' データの取得
    ' ------------------------------------------------------------------------
    Public Function GetSelectorList() As List(Of CSelector)
        Dim ret As New List(Of CSelector)

        ' Rows whose Tag cannot be converted to CSelector are dropped by the empty Catch, so the
        ' result can have fewer items than the grid has rows.
        For Each dgvRow As DataGridViewRow In dg.Rows
            Try
                Dim selector As CSelector = dgvRow.Tag
                ret.Add(selector)
            Catch ex As Exception
            End Try
        Next

        Return ret
    End Function

    ' ------------------------------------------------------------------------
    ' DataGridViewに行追加
    ' ------------------------------------------------------------------------
    Private Function AddSelector(selector As CSelector) As Integer
        ' Rows.Add returns the new row's index, which is used both to fill the row and as the
        ' return value.
        Dim ret As Integer = dg.Rows.Add()

        Dim rowItem As DataGridViewRow = dg.Rows(ret)
        SetSelector(rowItem, selector)

        rowItem.Tag = selector

        Return ret
    End Function

    Private Sub SetSelector(rowItem As DataGridViewRow, selector As CSelector)
        ' The type text comes first with "サイズ" removed, then the width; for example, type text
        ' "Aサイズ" and Width 10 give "（A）10".
        Dim width As String = String.Format("（{1}）{0}", selector.Width, CSelector.GetWidthTypeText(selector.WidthType).Replace("サイズ", ""))
        ' Values go in column order: the Use checkbox, ID, name, width text and item count, so
        ' SelectorItemList must not be Nothing.
        rowItem.SetValues(selector.Use, selector.ID, selector.Name, width, selector.SelectorItemList.Count)
        rowItem.Tag = selector
    End Sub

    ' ------------------------------------------------------------------------
    ' 追加ボタンクリック
    ' ------------------------------------------------------------------------
    Private Sub dgc_AddButtonClick(sender As Object, e As CancelEventArgs) Handles dgc.AddButtonClick
        ' 新規追加
        Dim index As Integer = dg.RowCount
        ' index starts at the row count and is raised before first use, so with 3 rows and caption
        ' "Col" the first candidate is ID "ColSelector4" with name "Col4".
        Dim newID As String = ""
        Dim newName As String = ""

        Do
            index += 1
            newID = String.Format("{0}Selector{1}", mSelectorCaption, index)
            newName = String.Format("{0}{1}", mSelectorCaption, index)

            For Each dgvRow As DataGridViewRow In dg.Rows
                Try
                    Dim selector As CSelector = dgvRow.Tag
                    If selector.ID = newID Then
                        ' On a duplicate ID, restarts the Do loop with the next number; only IDs
                        ' are compared, so a name can repeat.
                        Continue Do
                    End If
                Catch ex As Exception
                End Try
            Next
            ' Reached only when no row holds the candidate ID.
            Exit Do
        Loop

        Dim newSelector As New CSelector
        With newSelector
            .ID = newID
            .Name = newName
        End With

        Dim newIndex As Integer = AddSelector(newSelector)
        ' Making the new row's ID cell current gives it a CurrentRow, so Edit and Copy act on it
        ' at once.
        dg.CurrentCell = dg.Rows(newIndex).Cells(1)
        dg.Focus()

        e.Cancel = True
    End Sub

    ' ------------------------------------------------------------------------
    ' 編集ボタンクリック
    ' ------------------------------------------------------------------------
    Private Sub dgc_EditButtonClick(sender As Object, e As CancelEventArgs) Handles dgc.EditButtonClick
        Dim dgvRow As DataGridViewRow = dg.CurrentRow
        If dgvRow Is Nothing Then
            Exit Sub
        End If

        ' The dialog gets the row's selector; on OK, SetSelector redraws the row and also replaces
        ' its Tag with dlg.Selector.
        Dim selector As CSelector = dgvRow.Tag()
        Using dlg As New frmSelectorEdit(selector)
            Dim ret As DialogResult = dlg.ShowDialog(Me)
            If ret = DialogResult.OK Then
                SetSelector(dgvRow, dlg.Selector)
            End If
        End Using
        ' The row is reselected whatever the dialog returns.
        dgvRow.Selected = True
        dg.Focus()

        e.Cancel = True
    End Sub

    ' ------------------------------------------------------------------------
    ' コピーボタンクリック
    ' ------------------------------------------------------------------------
    Private Sub dgc_CopyButtonClick(sender As Object, e As CancelEventArgs) Handles dgc.CopyButtonClick
        Dim dgvRow As DataGridViewRow = dg.CurrentRow
        If dgvRow Is Nothing Then
            Exit Sub
        End If

        ' Cloning lets the copy take a new ID without changing the original row's selector.
        Dim newSelector As CSelector = CType(dgvRow.Tag, CSelector).Clone()

        Dim orgID As String = newSelector.ID
        Dim newID As String = orgID
        Dim index As Integer = 0

        Do
            index += 1
            ' Adds a numeric suffix: "Sel" becomes "Sel_1", or "Sel_2" if that ID exists; copying
            ' "Sel_1" gives "Sel_1_1".
            newID = String.Format("{0}_{1}", orgID, index)

            For Each inputRow As DataGridViewRow In dg.Rows
                Try
                    Dim selector As CSelector = inputRow.Tag
                    If selector.ID = newID Then
                        Continue Do
                    End If
                Catch ex As Exception
                End Try
            Next
            Exit Do
        Loop

        With newSelector
            .ID = newID
        End With

        Dim rowIndex As Integer = dgvRow.Index

        ' Inserting at the current index puts the copy above the original, which moves down one
        ' row.
        dg.Rows.Insert(rowIndex)
        ' SetSelector also stores the clone in the new row's Tag, which later lookups rely on.
        SetSelector(dg.Rows(rowIndex), newSelector)

        dg.Focus()

        e.Cancel = True
    End Sub

    ' ------------------------------------------------------------------------
    ' チェックボックス切り替えイベント
    ' ------------------------------------------------------------------------
    Private Sub dg_CellCheckedChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellCheckedChanged
        ' Rows without a selector are ignored.
        If dg.Rows(e.RowIndex).Tag Is Nothing Then Exit Sub

        Dim selector As CSelector = dg.Rows(e.RowIndex).Tag
        ' The cast throws if the changed cell is not a checkbox cell.
        Dim c As DataGridViewCheckBoxCell = CType(dg.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell)

        Select Case e.ColumnIndex
            ' Only column 0 writes back to the selector, as its Use flag.
            Case 0
                Dim bflg As Boolean = CBool(c.Value)
                If selector.Use <> bflg Then
                    selector.Use = bflg
                End If
        End Select
    End Sub

    ' ------------------------------------------------------------------------
    ' セル選択解除
    ' ------------------------------------------------------------------------
    Public Sub ClearSelection()
        dg.ClearSelection()
        ' With no current cell, CurrentRow is Nothing, so Edit and Copy do nothing until the user
        ' picks a row.
        dg.CurrentCell = Nothing
    End Sub

    ' ------------------------------------------------------------------------
    ' フォーカスなくなったとき、選択解除
    ' ------------------------------------------------------------------------
    Private Sub Control_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        ClearSelection()
    End Sub

    ' ------------------------------------------------------------------------
    ' DataGridview キーイベント
    ' ------------------------------------------------------------------------
    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert    ' Insertキー
                dgc.PerformAddButtonClick()
                e.SuppressKeyPress = False
            Case Keys.Enter     ' Enterキー
                dgc.PerformEditButtonClick()
                ' Enter is suppressed so the grid does not move to the next row, which keeps the
                ' edit on the row the user pressed it on.
                e.SuppressKeyPress = True
            Case Keys.Delete    ' Deleteキー
                dgc.PerformDelButtonClick()
                e.SuppressKeyPress = False
        End Select
    End Sub

    ' ------------------------------------------------------------------------
    ' DataGridview セルダブルクリック
    ' ------------------------------------------------------------------------
    Private Sub dg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' Negative indices come from header cells, which must not open the editor.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub

        dgc.PerformEditButtonClick()
    End Sub
End Class
