' Shows players in a grid with one column per item ID from the player manager, and each row keeps
' its CPlayer object in Tag. SetPlayerManager must be called first, because it stores the manager,
' builds the columns and fills the rows. Cell edits are committed at once and written back to the
' tagged player, using the column header as the item key. The add and edit buttons, and the
' Insert, Enter and double-click shortcuts, append new players or open an edit dialog.
' GetPlayerManager builds a new manager from the shared item definitions and the players in
' current row order.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class ucPlayerManager
	Inherits UserControl
	Implements ICustomDataGridView

	Private mPlayerManager As CPlayerManager
	''' <summary>
	''' Column i is created from entry i of this list, and GetCellValues depends on that same index
	''' match.
	''' </summary>
	Private mIDList As New List(Of String)
	Private mFilePath As String = ""

	Public Sub New()
		InitializeComponent()
	End Sub

	Public ReadOnly Property DataGridView() As System.Windows.Forms.DataGridView Implements ICustomDataGridView.DataGridView
		Get
			Return dg
		End Get
	End Property

	Public ReadOnly Property DataGridViewName() As String Implements ICustomDataGridView.DataGridViewName
		Get
			Return Name
		End Get
	End Property

	Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		ClearSelection()
	End Sub

	Public Sub SetPlayerManager(ByVal playerManager As CPlayerManager)
		mPlayerManager = playerManager
		mIDList = mPlayerManager.PlayerItems.GetItemIDList

		dg.Rows.Clear()
		dg.Columns.Clear()

		With mIDList
			Dim c As Integer
			For i As Integer = 0 To .Count - 1

				' The header text is the item ID itself, which dg_CellValueChanged reads back as
				' the key. The column names col0, col1 and so on only keep the columns distinct.
				c = dg.Columns.Add(String.Format("col{0}", i), .Item(i))
				With dg.Columns.Item(c)
					' Programmatic sort mode stops header clicks from reordering the rows
					' automatically.
					.SortMode = DataGridViewColumnSortMode.Programmatic
				End With

			Next i
		End With

		SetPlayerList(mPlayerManager.GetPlayerList)

		ClearSelection()
	End Sub

	Public Function GetPlayerManager() As CPlayerManager
		' The players come from the row Tags, so values typed into cells are already in them.
		Dim playerManager As New CPlayerManager(mPlayerManager.PlayerItems)
		playerManager.SetPlayerList(GetPlayerList)

		Return playerManager
	End Function

	Private Sub SetPlayerList(ByVal playerList As List(Of CPlayer))
		dg.Rows.Clear()

		For Each player As CPlayer In playerList
			AddPlayer(player)
		Next
	End Sub

	Private Function GetPlayerList() As List(Of CPlayer)
		Dim list As New List(Of CPlayer)

		'全ての行をCPlayerオブジェクトに書き戻し
		Dim rowItem As DataGridViewRow
		Dim player As CPlayer
		For Each rowItem In dg.Rows
			' Tag holds the same object the row was built from, so it already carries the cell
			' edits written by dg_CellValueChanged.
			player = CType(rowItem.Tag, CPlayer)
			list.Add(player)
		Next

		Return list
	End Function

	Private Function AddPlayer(ByVal player As CPlayer) As Integer
		Dim idx As Integer = dg.Rows.Add(GetCellValues(player))
		dg.Rows.Item(idx).Tag = player

		Return idx
	End Function

	Private Sub SetPlayer(ByVal rowItem As DataGridViewRow, ByVal player As CPlayer)
		rowItem.SetValues(GetCellValues(player))
		rowItem.Tag = player
	End Sub

	Private Function GetCellValues(ByVal player As CPlayer) As String()
		' Holds one value per column, so three IDs give values(0) to values(2).
		Dim values(mIDList.Count - 1) As String

		With mIDList
			For i As Integer = 0 To .Count - 1
				values(i) = player(mPlayerManager.PlayerItems, .Item(i))
			Next i
		End With

		Return values
	End Function

	Private Sub dgc_AddButtonClick(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgc.AddButtonClick
		Dim player As New CPlayer
		Dim rowIdx As Integer = AddPlayer(player)

		' Places the cursor on the second column of the new row so the user can start typing
		' there.
		dg.CurrentCell = dg.Rows(rowIdx).Cells(1)
		dg.Focus()
		e.Cancel = True
	End Sub

	Private Sub dgc_EditButtonClick(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgc.EditButtonClick
		Dim rowItem As DataGridViewRow = dg.CurrentRow
		If rowItem Is Nothing Then Exit Sub

		Dim player As CPlayer = CType(rowItem.Tag, CPlayer)
		Using dlg As New frmPlayerEdit(mPlayerManager.PlayerItems, player)
			If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
				' The dialog's Player replaces the Tag and refreshes every cell of the row. If the
				' dialog is cancelled, the row is left unchanged.
				SetPlayer(rowItem, dlg.Player)
			End If
		End Using

		dg.Focus()
		e.Cancel = True
	End Sub

	Public Sub ClearSelection()
		dg.ClearSelection()

		dg.CurrentCell = Nothing
	End Sub

	Private Sub dg_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dg.CurrentCellDirtyStateChanged
		If dg Is Nothing OrElse dg.CurrentCell Is Nothing Then Exit Sub

		' Committing as soon as the cell turns dirty raises CellValueChanged right away, instead
		' of waiting until editing ends.
		dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
	End Sub

	Private Sub dg_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dg.CellValueChanged
		If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

		Dim rowItem As DataGridViewRow = dg.Rows(e.RowIndex)

		Dim id As String = dg.Columns.Item(e.ColumnIndex).HeaderText
		' Concatenating with an empty string turns a Nothing cell value into an empty string.
		Dim value As String = String.Concat(DirectCast(rowItem.Cells.Item(e.ColumnIndex).Value, String), "")

		Dim player As CPlayer = CType(rowItem.Tag, CPlayer)
		' Mono raises this inside Rows.Add, before AddPlayer has set the row's Tag.
		If player Is Nothing Then Exit Sub
		player(mPlayerManager.PlayerItems, id) = value
	End Sub

	Private Sub Control_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Leave
		ClearSelection()
	End Sub

	Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dg.KeyDown
		Select Case e.KeyCode
			Case Keys.Insert
				dgc.PerformAddButtonClick()
				' Enter is suppressed so the grid does not also move to the next row, while Insert
				' and Delete still reach the grid.
				e.SuppressKeyPress = False
			Case Keys.Enter
				dgc.PerformEditButtonClick()
				e.SuppressKeyPress = True
			Case Keys.Delete
				dgc.PerformDelButtonClick()
				e.SuppressKeyPress = False
		End Select
	End Sub

	Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
		' Double-clicks on the column or row headers (index -1) are ignored.
		If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
		dgc.PerformEditButtonClick()
	End Sub

End Class
