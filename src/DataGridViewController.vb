' Provides a bar of buttons that edit the rows of a DataGridView assigned from outside: add,
' delete, move up and move down act on the grid, while edit and copy only raise events. A click,
' or the matching Perform method, builds a fresh CancelEventArgs and passes it to the On method.
' That method raises the public event first, and runs the default row action only if no handler
' set Cancel. The edit, delete, up, down and copy buttons are re-enabled on load and whenever the
' grid's current cell changes, so they follow whether the grid has a current row.
#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Imports Statements "

Imports System.ComponentModel

#End Region

''' <summary>
''' データグリッドビュー　コントロール
''' </summary>
Public Class DataGridViewController

#Region " クラス変数、定数 "

#End Region

#Region " コンストラクタ "

#End Region

#Region " イベント "

    Public Event AddButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    ''' <summary>
    ''' Handlers run before the row is added and can set Cancel to stop AddRow, for example to add a
    ''' row their own way.
    ''' </summary>
    Protected Overridable Sub OnAddButtonClick(ByVal e As CancelEventArgs)
        RaiseEvent AddButtonClick(Me, e)
        If e.Cancel Then
            Exit Sub
        End If
        AddRow()
    End Sub

    Public Event EditButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    ''' <summary>
    ''' No default action follows the event, so subscribers do all of the editing work.
    ''' </summary>
    Protected Overridable Sub OnEditButtonClick(ByVal e As CancelEventArgs)
        RaiseEvent EditButtonClick(Me, e)
        If e.Cancel Then
            Exit Sub
        End If
    End Sub

    Public Event DelButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    Protected Overridable Sub OnDelButtonClick(ByVal e As CancelEventArgs)
        RaiseEvent DelButtonClick(Me, e)
        If e.Cancel Then
            Exit Sub
        End If
        DelCurrentRow()
    End Sub

    Public Event UpButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    Protected Overridable Sub OnUpButtonClick(ByVal e As CancelEventArgs)
        RaiseEvent UpButtonClick(Me, e)
        If e.Cancel Then
            Exit Sub
        End If
        MoveCurrentRow(-1)
    End Sub

    Public Event DownButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    Protected Overridable Sub OnDownButtonClick(ByVal e As CancelEventArgs)
        RaiseEvent DownButtonClick(Me, e)
        If e.Cancel Then
            Exit Sub
        End If
        MoveCurrentRow(1)
    End Sub

    Public Event CopyButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    Protected Overridable Sub OnCopyButtonClick(ByVal e As CancelEventArgs)
        RaiseEvent CopyButtonClick(Me, e)
        If e.Cancel Then
            Exit Sub
        End If
    End Sub

#End Region

#Region " プロパティ "

    ''' <summary>
    ''' Declared WithEvents, so assigning another grid through the property moves the
    ''' CurrentCellChanged handler below onto the new grid.
    ''' </summary>
    Private WithEvents mDataGridView As System.Windows.Forms.DataGridView

    <Category("その他")> _
     <Description("DataGridView")> _
    <Browsable(True)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
     Public Property DataGridView() As System.Windows.Forms.DataGridView
        Get
            Return Me.mDataGridView
        End Get
        Set(ByVal value As System.Windows.Forms.DataGridView)
            Me.mDataGridView = value
        End Set
    End Property

    ''' <summary>
    ''' Each visibility property shows or hides the panel that holds its button; DefaultValue only
    ''' tells the designer which value it need not serialize.
    ''' </summary>
    <Category("その他")> _
    <Description("追加ボタンの表示")> _
    <Browsable(True)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
     <DefaultValue(True)> _
    Public Property AddButtonVisible() As Boolean
        Get
            Return Me.pnlAdd.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.pnlAdd.Visible = value
        End Set
    End Property

    <Category("その他")> _
    <Description("変更ボタンの表示")> _
    <Browsable(True)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    <DefaultValue(True)> _
    Public Property EditButtonVisible() As Boolean
        Get
            Return Me.pnlEdit.Visible
        End Get
        Set(ByVal value As Boolean)
            pnlEdit.Visible = value
        End Set
    End Property

    <Category("その他")> _
    <Description("削除ボタンの表示")> _
    <Browsable(True)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
        <DefaultValue(True)> _
    Public Property DelButtonVisible() As Boolean
        Get
            Return pnlDel.Visible
        End Get
        Set(ByVal value As Boolean)
            pnlDel.Visible = value
        End Set
    End Property

    <Category("その他")> _
    <Description("上移動ボタンの表示")> _
    <Browsable(True)> _
    <DefaultValue(True)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Public Property UpButtonVisible() As Boolean
        Get
            Return pnlUp.Visible
        End Get
        Set(ByVal value As Boolean)
            pnlUp.Visible = value
        End Set
    End Property

    <Category("その他")> _
      <Description("下移動ボタンの表示")> _
 <Browsable(True)> _
     <DefaultValue(True)> _
      <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Public Property DownButtonVisible() As Boolean
        Get
            Return pnlDown.Visible
        End Get
        Set(ByVal value As Boolean)
            pnlDown.Visible = value
        End Set
    End Property

    <Category("その他")> _
       <Description("複製ボタンの表示")> _
 <Browsable(True)> _
      <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
     <DefaultValue(False)> _
    Public Property CopyButtonVisible() As Boolean
        Get
            Return pnlCopy.Visible
        End Get
        Set(ByVal value As Boolean)
            pnlCopy.Visible = value
        End Set
    End Property

    <Category("表示")> _
     <Description("メッセージ")> _
<Browsable(True)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
     <DefaultValue("")> _
    Public Property Message() As String
        Get
            Return lblMessage.Text
        End Get
        Set(ByVal value As String)
            lblMessage.Text = value
        End Set
    End Property

#End Region

#Region " メソッド "

    ''' <summary>
    ''' The base load runs first, then the button states are set once for a grid that may already
    ''' have been assigned.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        UpdateButtonEnabled()
    End Sub

    ''' <summary>
    ''' The Perform methods take the same path as a real click, so event handlers still see the
    ''' action and can cancel it.
    ''' </summary>
    Public Sub PerformAddButtonClick()
        OnAddButtonClick(New CancelEventArgs)
    End Sub

    Public Sub PerformEditButtonClick()
        OnEditButtonClick(New CancelEventArgs)
    End Sub

    Public Sub PerformDelButtonClick()
        OnDelButtonClick(New CancelEventArgs)
    End Sub

    Public Sub PerformUpButtonClick()
        OnUpButtonClick(New CancelEventArgs)
    End Sub

    Public Sub PerformDownButtonClick()
        OnDownButtonClick(New CancelEventArgs)
    End Sub


    Public Sub PerformCopyButtonClick()
        OnCopyButtonClick(New CancelEventArgs)
    End Sub

    Public Sub AddRow()
        If mDataGridView Is Nothing Then
            Exit Sub
        End If

        ' Focus is given to the grid before the row is added, so the grid has focus when the new
        ' cell becomes current below.
        If Not mDataGridView.Focused Then
            mDataGridView.Focus()
        End If

        ' Rows.Add returns the index of the new row; the current cell is read only after the add.
        Dim i As Integer = mDataGridView.Rows.Add()
        Dim newRow As DataGridViewRow = mDataGridView.Rows(i)
        Dim Cell As DataGridViewCell = mDataGridView.CurrentCell

        ' A new row keeps the column the user was in; with no current cell, the first visible
        ' column in index order is used, so with column 0 hidden and column 1 visible, cell 1 of
        ' the new row becomes current.
        If Cell IsNot Nothing Then
            Dim columnindex As Integer = Cell.ColumnIndex
            mDataGridView.CurrentCell = newRow.Cells(columnindex)
        Else
            For j As Integer = 0 To mDataGridView.ColumnCount - 1
                ' A hidden cell cannot be made current, so the Visible test skips it; any other
                ' failure is swallowed and the loop tries the next column.
                Try
                    If mDataGridView.Columns(j).Visible Then
                        mDataGridView.CurrentCell = newRow.Cells(j)
                        Exit For
                    End If
                Catch ex As Exception
                End Try
            Next
        End If

    End Sub

    Public Sub DelCurrentRow()
        If mDataGridView Is Nothing Then
            Exit Sub
        End If

        Dim currentRow As DataGridViewRow = mDataGridView.CurrentRow
        If currentRow Is Nothing Then
            Exit Sub
        End If

        Dim cell As DataGridViewCell = mDataGridView.CurrentCell
        If cell IsNot Nothing Then
            Dim columnindex As Integer = cell.ColumnIndex
            Dim rowindex As Integer = cell.RowIndex

            ' Before the row goes, the current cell is placed on the row that stays nearby. On the
            ' last row the index steps back one: with RowCount 3 and row 2 current, row 1 becomes
            ' current. On other rows the index is unchanged, so removal brings the following row
            ' up into it. With a single row the index becomes -1 and the grid is left with no
            ' current row.
            If rowindex >= mDataGridView.RowCount - 1 Then
                rowindex -= 1
            End If

            If rowindex >= 0 Then
                mDataGridView.CurrentCell = mDataGridView.Rows(rowindex).Cells(columnindex)
            End If
        End If

        mDataGridView.Rows.Remove(currentRow)

    End Sub

    Public Sub MoveCurrentRow(ByVal move As Integer)
        If mDataGridView Is Nothing Then
            Exit Sub
        End If

        Dim currentRow As DataGridViewRow = mDataGridView.CurrentRow
        If currentRow Is Nothing Then
            Exit Sub
        End If

        Dim currentRowidx As Integer = currentRow.Index

        ' Only the sign of move counts, so the row moves by at most one place: row 2 with move -3
        ' goes to index 1. Zero, the top row with a negative value, and the bottom row with a
        ' positive value leave the grid unchanged.
        If move < 0 AndAlso currentRowidx > 0 Then
            currentRowidx -= 1
        ElseIf move > 0 AndAlso currentRowidx < mDataGridView.RowCount - 1 Then
            currentRowidx += 1
        Else
            Exit Sub
        End If

        ' The column is saved before the removal, because removing the row changes the current
        ' cell.
        Dim columnindex As Integer = mDataGridView.CurrentCell.ColumnIndex

        ' The target index is read after the removal: row 1 moving down gets target 2, rows
        ' 0,1,2,3 become 0,2,3 and then 0,2,1,3.
        mDataGridView.Rows.Remove(currentRow)
        mDataGridView.Rows.Insert(currentRowidx, currentRow)
        mDataGridView.CurrentCell = mDataGridView.Rows(currentRowidx).Cells(columnindex)

    End Sub


    ''' <summary>
    ''' The add button is never changed here. The other five are enabled only while a grid is
    ''' assigned and it has a current row.
    ''' </summary>
    Private Sub UpdateButtonEnabled()
        Dim enabled As Boolean = mDataGridView IsNot Nothing AndAlso mDataGridView.CurrentRow IsNot Nothing

        btnEdit.Enabled = enabled
        btnDel.Enabled = enabled
        btnUp.Enabled = enabled
        btnDown.Enabled = enabled
        btnCopy.Enabled = enabled


    End Sub


#End Region

#Region " イベントハンドラ "

    ''' <summary>
    ''' Each click builds a new CancelEventArgs, so Cancel starts as False and one handler's choice
    ''' never carries over to the next click.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        OnAddButtonClick(New CancelEventArgs)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        OnEditButtonClick(New CancelEventArgs)
    End Sub

    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDel.Click
        OnDelButtonClick(New CancelEventArgs)
    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        OnUpButtonClick(New CancelEventArgs)
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        OnDownButtonClick(New CancelEventArgs)
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        OnCopyButtonClick(New CancelEventArgs)
    End Sub

    ''' <summary>
    ''' Adding, deleting and moving rows all change the current cell, so this handler keeps the
    ''' button states in step with those actions.
    ''' </summary>
    Private Sub mDataGridView_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mDataGridView.CurrentCellChanged
        UpdateButtonEnabled()
    End Sub

#End Region


End Class
