' Shows output items in a grid with one row per item, and each row's Tag holds its COutputItem, so
' GetOutputItemList rebuilds the list from the rows alone. SetOutputItemList fills the grid
' through AddOutputItem and SetOutputItem, which write the cells and darken them when output is
' disabled in configuration. The add, edit and copy handlers create or change items and then
' redraw the row through SetOutputItem. Keys and double-clicks go through dgc's Perform methods
' into those same handlers. The vid list and default folder path are kept only to seed new items
' and to pass to the edit dialog.
Imports System.Windows.Forms

Public Class ucOutputItemList
    Implements ICustomDataGridView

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

    Private mDefaultFolderPath As String = ""
    Public Property DefaultFolderPath() As String
        Get
            Return mDefaultFolderPath
        End Get
        Set(ByVal value As String)
            mDefaultFolderPath = value
        End Set
    End Property

    Private mVidList As New List(Of String)
    Private mOutputFlag As Boolean = True

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClearSelection()
    End Sub

    Public Sub SetOutputItemList(ByVal outputItemList As List(Of COutputItem), ByVal vidList As List(Of String))
        ' The flag is read only here, but SetOutputItem uses it for every row colour, so rows
        ' added later take the colour from the last fill.
        mOutputFlag = App.Config.Safety.OutputFlag
        dgc.Message = CStr(IIf(mOutputFlag, "", "出力は設定で未使用になっています"))
        ' The stored list is passed later to the edit dialog.
        mVidList = vidList
        ' Existing rows are cleared first, so a repeated call replaces the grid contents instead
        ' of appending to them.
        dg.Rows.Clear()
        For Each item As COutputItem In outputItemList
            AddOutputItem(item)
        Next
        ClearSelection()
    End Sub

    Public Function GetOutputItemList() As List(Of COutputItem)
        Dim outputItemList As New List(Of COutputItem)
        For Each rowItem As DataGridViewRow In dg.Rows
            Try
                ' A row whose Tag cannot be cast is skipped by the empty Catch rather than
                ' stopping the whole read.
                Dim item As COutputItem = CType(rowItem.Tag, COutputItem)
                outputItemList.Add(item)
            Catch ex As Exception
            End Try
        Next
        Return outputItemList
    End Function

    Public Sub SetVidList(ByVal vidList As List(Of String))
        mVidList = vidList
    End Sub

    ''' <summary>
    ''' Returns the new row's index so callers can move the current cell to it.
    ''' </summary>
    Private Function AddOutputItem(ByVal outputItem As COutputItem) As Integer
        Dim index As Integer = dg.Rows.Add
        SetOutputItem(dg.Rows(index), outputItem)

        Return index
    End Function

    Private Sub SetOutputItem(ByVal rowItem As DataGridViewRow, ByVal outputItem As COutputItem)
        ' Color.Empty keeps the grid's default colour, and the dark colour marks rows while output
        ' is disabled.
        Dim backColor As Color = CType(IIf(mOutputFlag, Color.Empty, SystemColors.ControlDarkDark), Color)
        Dim dest As String
        ' The destination column shows the file name only for items that implement
        ' IVidFilePathSet.
        If TypeOf outputItem Is IVidFilePathSet Then
            dest = CType(outputItem, IVidFilePathSet).VidFilePathSet.VidFileName
        Else
            dest = ""
        End If

        Select Case outputItem.ItemType
            Case COutputItem.EOutputItemType.TextFile
                Dim content As String = CType(outputItem, COutputTextFileItem).Text
                ' Cells are filled in the order use, name, type, destination, content, and only
                ' text-file items fill the content column.
                rowItem.SetValues(outputItem.Use, outputItem.Name, outputItem.ItemType.ToString(), dest, content)
            Case Else
                rowItem.SetValues(outputItem.Use, outputItem.Name, outputItem.ItemType.ToString(), dest, "")
        End Select

        For Each cell As DataGridViewCell In rowItem.Cells
            cell.Style.BackColor = backColor
        Next

        ' The Tag is the item that GetOutputItemList and the button handlers read back, so every
        ' redraw must set it.
        rowItem.Tag = outputItem
    End Sub

    Private Sub dgc_AddButtonClick(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgc.AddButtonClick
        Dim index As Integer = dg.RowCount
        Dim oii As Integer = index
        Dim itemName As String = ""
        Dim itemType As COutputItem.EOutputItemType = COutputItem.EOutputItemType.TextFile
        ' The new item follows the type of the last row, or TextFile when the grid is empty.
        If index > 0 Then
            itemType = CType(dg.Rows(index - 1).Tag, COutputItem).ItemType
        End If
        ' Names are tried from row count plus one upward. With three rows, OutputItem4 is tried
        ' first, and if it is taken, Continue While restarts the scan with OutputItem5.
        While True
            oii += 1
            itemName = String.Format("OutputItem{0}", oii)
            For Each rowItem As DataGridViewRow In dg.Rows
                Try
                    Dim item As COutputItem = CType(rowItem.Tag, COutputItem)
                    If item.Name = itemName Then Continue While
                Catch ex As Exception
                End Try
            Next
            Exit While
        End While

        Dim newItem As COutputItem
        Select Case itemType
            Case Else
                Dim oti As New COutputTextFileItem()
                With oti
                    ' The new item writes to the default folder under the item name plus .txt, and
                    ' its text starts as the name.
                    .VidFilePathSet.FolderPath = mDefaultFolderPath
                    .VidFilePathSet.VidFileName = itemName & ".txt"
                    .Text = itemName
                End With
                newItem = oti
        End Select
        newItem.Name = itemName
        Dim insertIndex As Integer = AddOutputItem(newItem)

        ' Column 1 holds the name, so the new row is focused on its name cell.
        dg.CurrentCell = dg.Rows(insertIndex).Cells(1)

        dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dgc_EditButtonClick(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgc.EditButtonClick
        Dim dgr As DataGridViewRow = dg.CurrentRow
        If dgr Is Nothing Then
            Exit Sub
        End If

        Dim item As COutputItem = CType(dgr.Tag, COutputItem)
        Using f As New frmOutputItemEdit(item, mVidList, mDefaultFolderPath)
            Dim dr As DialogResult = f.ShowDialog(Me)
            If dr = Windows.Forms.DialogResult.OK Then
                ' On OK the row is redrawn from the dialog's item, which also replaces the Tag. On
                ' cancel the row stays as it was.
                SetOutputItem(dgr, f.OutputItem)
            End If
        End Using
        dgr.Selected = True

        dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dgc_CopyButtonClick(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgc.CopyButtonClick
        Dim dgr As DataGridViewRow = dg.CurrentRow
        If dgr Is Nothing Then
            Exit Sub
        End If
        Dim newItem As COutputItem = CType(dgr.Tag, COutputItem).Clone()
        Dim oldName As String = newItem.Name
        Dim itemName As String = oldName
        Dim oii As Integer = 0
        ' Suffixes count up from 1 against every row's name. Copying A while A_1 exists gives A_2.
        While True
            oii += 1
            itemName = String.Format("{0}_{1}", oldName, oii)
            For Each rowItem As DataGridViewRow In dg.Rows
                Try
                    Dim item As COutputItem = CType(rowItem.Tag, COutputItem)
                    If item.Name = itemName Then Continue While
                Catch ex As Exception
                End Try
            Next
            Exit While
        End While
        newItem.Name = itemName
        Dim insertIndex As Integer = dgr.Index
        ' Inserting at the current row's index places the copy above the original and pushes the
        ' original down one row.
        dg.Rows.Insert(insertIndex)
        SetOutputItem(dg.Rows(insertIndex), newItem)
        dg.Focus()
        e.Cancel = True
    End Sub


    Private Sub dg_CellCheckedChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellCheckedChanged
        ' Rows that carry no item are ignored, because there is nothing to update.
        If dg.Rows(e.RowIndex).Tag Is Nothing Then Exit Sub

        Dim outputItem As COutputItem = CType(dg.Rows(e.RowIndex).Tag, COutputItem)
        Dim cell As DataGridViewCheckBoxCell = CType(dg.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell)
        Dim bln As Boolean
        Select Case e.ColumnIndex
            ' Only column 0, the use checkbox, writes back to the item, and only when the value
            ' actually differs.
            Case 0
                bln = CBool(cell.Value)
                If outputItem.Use <> bln Then outputItem.Use = bln
        End Select
    End Sub

    Public Sub ClearSelection()
        dg.ClearSelection()
        ' Clearing CurrentCell as well leaves no current row, so the edit and copy handlers exit
        ' early until a row is chosen.
        dg.CurrentCell = Nothing
    End Sub

    Private Sub Control_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ClearSelection()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                dgc.PerformAddButtonClick()
                ' Insert and Delete let the key pass on. Enter is suppressed so the grid does not
                ' also move to the next row after the editor opens.
                e.SuppressKeyPress = False
            Case Keys.Enter, Keys.Return
                dgc.PerformEditButtonClick()
                e.SuppressKeyPress = True
            Case Keys.Delete
                dgc.PerformDelButtonClick()
                e.SuppressKeyPress = False
        End Select
    End Sub

    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' Negative indexes come from header cells, so double-clicking a header does not open the
        ' editor.
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        dgc.PerformEditButtonClick()
    End Sub

End Class
