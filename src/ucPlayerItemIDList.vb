''' <summary>
''' A user control for editing a CPlayerItems value, with four text boxes for the name, number,
''' keyword and group IDs and a one-column grid of additional item IDs. SetPlayerItems copies a
''' value into the controls, and GetPlayerItems builds a new value from them, trimming text and
''' dropping empty or repeated grid entries. Insert, Enter, Delete and double-clicks on the grid go
''' to the dgc control's add, edit and delete actions, and editing a row opens a text dialog. The
''' grid selection is cleared on load, after loading data and when focus leaves.
''' </summary>
Public Class ucPlayerItemIDList
    Implements ICustomDataGridView

    '前回のバージョンとの互換性を保つため。ver2.0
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

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("コントロール"), _
    System.ComponentModel.Description("名前ID"), _
    System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public ReadOnly Property NameIDTextBox() As System.Windows.Forms.TextBox
        Get
            Return txtNameID
        End Get
    End Property

    Private mPlayerItems As CPlayerItems

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearSelection()
    End Sub

    Public Sub SetPlayerItems(ByVal playerItems As CPlayerItems)

        With playerItems
            txtNameID.Text = .NameID
            txtNoID.Text = .NoID
            txtKeywordsID.Text = .KeywordsID
            txtGroupsID.Text = .GroupsID

            '追加ItemIDリスト
            dg.Rows.Clear()
            For Each item As String In .AdditionalIDList
                dg.Rows.Add(item)
            Next
        End With

        ClearSelection()
    End Sub

    Public Function GetPlayerItems() As CPlayerItems
        Dim result As New CPlayerItems

        With result
            .NameID = txtNameID.Text.Trim
            .NoID = txtNoID.Text.Trim
            .KeywordsID = txtKeywordsID.Text.Trim
            .GroupsID = txtGroupsID.Text.Trim

            For Each row As System.Windows.Forms.DataGridViewRow In dg.Rows
                ' Concatenating with an empty string turns a Nothing cell value into an empty
                ' string so that Trim cannot fail, and the length check then skips that row. For
                ' example, cells " A1", "A1" and an empty one give a single entry "A1".
                Dim item As String = String.Concat(DirectCast(row.Cells(0).Value, String), _
                                                        "").Trim
                If item.Length > 0 AndAlso Not .AdditionalIDList.Contains(item) Then
                    .AdditionalIDList.Add(item)
                End If
            Next
        End With

        Return result
    End Function

    Public Sub ClearSelection()
        dg.ClearSelection()
        ' Also clears the current cell, so no cell stays highlighted once the selection is
        ' removed.
        dg.CurrentCell = Nothing
    End Sub

#Region "データグリッドイベント"

    '変更時即コミット
    Private Sub dg_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                Handles dg.CurrentCellDirtyStateChanged
        If dg Is Nothing Then Exit Sub
        If dg.CurrentCell Is Nothing Then Exit Sub
        ' GetPlayerItems reads each cell's Value, so an edit only counts once it has been
        ' committed.
        dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    'フォーカスが外れたら選択を解除する。
    Private Sub Control_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ClearSelection()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                dgc.PerformAddButtonClick()
                e.SuppressKeyPress = False
            Case Keys.Enter
                dgc.PerformEditButtonClick()
                ' Enter is suppressed so the grid does not move to the next row before the edit
                ' handler reads CurrentRow.
                e.SuppressKeyPress = True
            Case Keys.Delete
                dgc.PerformDelButtonClick()
                e.SuppressKeyPress = False
        End Select
    End Sub

    Private Sub dgc_EditButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgc.EditButtonClick
        Dim row As DataGridViewRow = dg.CurrentRow
        If row Is Nothing Then Exit Sub

        ' Ends any in-place edit so the dialog opens with the cell's committed text.
        dg.EndEdit()
        Using dlg As New frmTextEdit(CStr(row.Cells(0).Value) & "")
            If dlg.ShowDialog(Me) = DialogResult.OK Then row.Cells(0).Value = dlg.Value
        End Using

        dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles dg.CellDoubleClick
        ' Double-clicking a cell uses the same edit path as the Enter key.
        dgc.PerformEditButtonClick()
    End Sub

#End Region

End Class
