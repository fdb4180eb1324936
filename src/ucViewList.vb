' A user control that shows a list of CView objects in a grid, one row per view. Each row's Tag
' holds the CView itself, and the visible cells mirror its use flag, name, size text and item
' count. SetViewList fills the grid and stores the lists later handed to the edit dialog, and
' GetViewList reads the views back from the row tags. Add, edit and copy requests arrive as dgc
' events, and keys and double clicks route back through dgc so each action runs in one handler.
' Selection is cleared on load, after refilling and when focus leaves the control.
Option Strict On

Imports System.Windows.Forms
Imports System.ComponentModel

Public Class ucViewList
    Implements ICustomDataGridView

    ''' <summary>
    ''' Starts empty and is passed unchanged to frmViewEdit; only the property setter changes it.
    ''' </summary>
    Private mDefaultFolderPath As String = ""
    ''' <summary>
    ''' Both lists stay Nothing until SetViewList runs; SetVidList can swap mVidList later without
    ''' rebuilding the grid.
    ''' </summary>
    Private mVidList As List(Of String)
    Private mFontNameList As List(Of String)

    Public ReadOnly Property DataGridView() As System.Windows.Forms.DataGridView _
            Implements ICustomDataGridView.DataGridView
        Get
            Return Me.dg
        End Get
    End Property

    Public ReadOnly Property DataGridViewName() As String _
            Implements ICustomDataGridView.DataGridViewName
        Get
            Return Me.Name
        End Get
    End Property

    Public Property DefaultFolderPath() As String
        Get
            Return mDefaultFolderPath
        End Get
        Set(ByVal value As String)
            mDefaultFolderPath = value
        End Set
    End Property

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.ClearSelection()
    End Sub

    Public Sub SetViewList(ByVal viewList As List(Of CView), ByVal vidList As List(Of String), _
            ByVal fontNameList As List(Of String))
        mVidList = vidList
        mFontNameList = fontNameList

        ' Clearing first makes the grid hold only the given views, and the final ClearSelection
        ' leaves no row current after a reload.
        Me.dg.Rows.Clear()
        For Each view As CView In viewList
            Me.AddView(view)
        Next

        Me.ClearSelection()
    End Sub

    Public Function GetViewList() As List(Of CView)
        Dim ret As New List(Of CView)

        ' The returned order follows the grid's row order, so a copy inserted above its source
        ' comes before it.
        For Each row As DataGridViewRow In Me.dg.Rows
            Try
                Dim view As CView = CType(row.Tag, CView)
                ret.Add(view)
            Catch ex As Exception
                '例外を無視
            End Try
        Next

        Return ret
    End Function

    Public Sub SetVidList(ByVal vidList As List(Of String))
        mVidList = vidList
    End Sub

    Private Function AddView(ByVal view As CView) As Integer
        Dim index As Integer = Me.dg.Rows.Add()
        Me.SetView(Me.dg.Rows(index), view)

        Return index
    End Function

    ''' <summary>
    ''' Cells are filled in column order: use flag, name, "W x H" text, item count; a 640 by 480
    ''' view shows "640 x 480". The Tag keeps the view object so edits and GetViewList reach it.
    ''' </summary>
    Private Sub SetView(ByVal rowItem As DataGridViewRow, ByVal view As CView)
        Dim szText As String = _
            String.Format("{0} x {1}", view.Size.Width, view.Size.Height)
        rowItem.SetValues(view.Use, view.Name, szText, view.ViewItemList.Count)
        rowItem.Tag = view
    End Sub

    Private Sub dgc_AddButtonClick(ByVal sender As Object, ByVal e As CancelEventArgs) _
            Handles dgc.AddButtonClick

        ' Candidates start at row count plus one and rise until no row's view has that name; with
        ' rows View1, View2, View4, View4 is taken so View5 is used. Continue Do jumps from inside
        ' the For loop to the next candidate.
        Dim maxnum As Integer = Me.dg.RowCount
        Dim num As Integer = maxnum
        Dim name As String = ""
        Do
            num += 1
            name = String.Format("View{0}", num)

            For Each row As DataGridViewRow In Me.dg.Rows
                Try
                    Dim view As CView = CType(row.Tag, CView)
                    If view.Name = name Then
                        Continue Do
                    End If
                Catch ex As Exception
                    '例外を無視
                End Try
            Next

            Exit Do
        Loop

        Dim newView As New CView With {.Name = name}
        Dim index As Integer = Me.AddView(newView)

        ' Column 1 is the name cell, so the cursor lands on the new row's name.
        Me.dg.CurrentCell = Me.dg.Rows(index).Cells(1)
        Me.dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dgc_EditButtonClick(ByVal sender As Object, ByVal e As CancelEventArgs) _
            Handles dgc.EditButtonClick
        ' With no current row, for example right after ClearSelection, nothing is edited.
        Dim row As DataGridViewRow = Me.dg.CurrentRow
        If row Is Nothing Then
            Return
        End If

        Dim view As CView = CType(row.Tag, CView)
        ' The row is refreshed from frm.View only on OK, so a cancelled dialog leaves the row as
        ' it was.
        Using frm As New frmViewEdit(view, mVidList, mFontNameList, mDefaultFolderPath, False)
            Dim dr As DialogResult = frm.ShowDialog(Me)
            If dr = Windows.Forms.DialogResult.OK Then
                Me.SetView(row, frm.View)
            End If
        End Using

        row.Selected = True
        Me.dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dgc_CopyButtonClick(ByVal sender As Object, ByVal e As CancelEventArgs) _
            Handles dgc.CopyButtonClick

        Dim row As DataGridViewRow = Me.dg.CurrentRow
        If row Is Nothing Then
            Return
        End If

        ' The cloned view gets the first free numeric suffix: copying View2 while View2_1 exists
        ' names the copy View2_2.
        Dim newView As CView = (CType(row.Tag, CView)).Clone()
        Dim maxnum As Integer = 0
        Dim name As String = newView.Name
        Dim newName As String = name
        Do
            maxnum += 1
            newName = String.Format("{0}_{1}", name, maxnum)

            For Each otherRow As DataGridViewRow In Me.dg.Rows
                Try
                    Dim otherView As CView = CType(otherRow.Tag, CView)
                    If otherView.Name = newName Then
                        Continue Do
                    End If
                Catch ex As Exception
                    '例外を無視
                End Try
            Next

            Exit Do
        Loop
        newView.Name = newName

        ' Inserting at the source's index places the copy above the source and pushes the original
        ' down one row.
        Dim index As Integer = row.Index
        Me.dg.Rows.Insert(index)
        Me.SetView(Me.dg.Rows(index), newView)

        Me.dg.Focus()
        e.Cancel = True
    End Sub

    Private Sub dg_CellCheckedChanged(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dg.CellCheckedChanged

        ' Only column 0, the use checkbox, writes back to the view; the cast assumes the event
        ' comes from a checkbox cell.
        If Me.dg.Rows(e.RowIndex).Tag Is Nothing Then
            Return
        End If

        Dim view As CView = CType(Me.dg.Rows(e.RowIndex).Tag, CView)

        Dim cell As Windows.Forms.DataGridViewCheckBoxCell = _
           CType(Me.dg.Rows(e.RowIndex).Cells(e.ColumnIndex), _
           Windows.Forms.DataGridViewCheckBoxCell)
        Dim value As Boolean

        Select Case e.ColumnIndex
            Case 0
                value = DirectCast(cell.Value, Boolean)
                If view.Use <> value Then
                    view.Use = value
                End If
        End Select
    End Sub

    Public Sub ClearSelection()
        Me.dg.ClearSelection()
        ' Clearing CurrentCell as well removes the current row, so Edit and Copy do nothing until
        ' a row is chosen again.
        Me.dg.CurrentCell = Nothing
    End Sub

    Private Sub Control_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Me.ClearSelection()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                Me.dgc.PerformAddButtonClick()
                e.SuppressKeyPress = False
            Case Keys.Enter
                Me.dgc.PerformEditButtonClick()
                ' Suppressing Enter keeps the grid's own Enter handling from running after the
                ' edit dialog.
                e.SuppressKeyPress = True
            Case Keys.Delete
                Me.dgc.PerformDelButtonClick()
                e.SuppressKeyPress = False
        End Select
    End Sub

    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' Header cells report index -1, so double clicks on headers do not open the editor.
        If e.ColumnIndex < 0 Then
            Return
        ElseIf e.RowIndex < 0 Then
            Return
        End If

        Me.dgc.PerformEditButtonClick()
    End Sub
End Class
