' Shows a list of CViewItem objects in a grid, one row per item, and keeps each item object in its
' row's Tag, which GetViewItemList later reads back. SetViewItemList fills the grid and stores the
' vid and font lists that are later handed to the edit dialog. The controller's add, edit and copy
' button events, and the matching keys, create, change or duplicate items. Every row is drawn
' through SetViewItem. New and copied items get names that no existing row uses, and checking the
' first column writes the Use flag straight onto the tagged item.
Option Strict On
Imports System.ComponentModel

Public Class ucViewItemList
    Implements ICustomDataGridView

#Region " Public Properties "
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
    Public Property DefaultFolderPath() As String
        Get
            Return mDefaultFolderPath
        End Get
        Set(ByVal value As String)
            mDefaultFolderPath = value
        End Set
    End Property
    Public Property DefaultItemSize() As Size
        Get
            Return mDefaultItemSize
        End Get
        Set(ByVal value As Size)
            mDefaultItemSize = value
        End Set
    End Property
#End Region


#Region " 内部変数 "
    Private mDefaultFolderPath As String
    Private mDefaultItemSize As Size
    ''' <summary>
    ''' Held by reference from SetViewItemList and only passed on to frmViewItemEdit, so it is
    ''' Nothing until SetViewItemList has run.
    ''' </summary>
    Private mVidList As List(Of String)
    Private mFontNameList As List(Of String)
#End Region


#Region " イベント："
    Private Sub Me_Load( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs _
                )
        Me.ClearSelection()
    End Sub
#End Region

#Region " Public Method "
    ''' <summary>
    ''' Clears every existing row before adding, so a call replaces the list rather than appending
    ''' to it. The grid ends with no current cell.
    ''' </summary>
    Public Sub SetViewItemList(Byval viewItemList As List(Of CViewItem), _
                                       Byval vidList As List(Of String), _
                                       Byval fontNameList As List(Of String))
        mVidList = vidList
        mFontNameList = fontNameList
        
        dg.Rows.Clear()
        For Each viewItem As CViewItem In viewItemList
            AddViewItem(viewItem)
        Next

        ClearSelection()
    End Sub
    ''' <summary>
    ''' Builds the list from row Tags in grid order, not from cell text. Cell edits reach the result
    ''' only through SetViewItem or the Use checkbox handler. A Tag of another type throws
    ''' InvalidCastException, which is caught, so that row is left out.
    ''' </summary>
    Public Function GetViewItemList() As List(Of CViewItem)
        Dim viewItemList As New List(Of CViewItem)
        For Each row As DataGridViewRow In dg.Rows
            Try
                Dim viewItem As CViewItem = DirectCast(row.Tag, CViewItem)
                viewItemList.Add(viewItem)

            Catch ex As Exception
            End Try
        Next
        
        Return viewItemList
    End Function


#End Region

#Region " プロパティ列"
    ''' <summary>
    ''' Adds one empty row, then fills it. The returned index lets the add handler move the current
    ''' cell onto the new row.
    ''' </summary>
    Private Function AddViewItem(Byval viewItem As CViewItem) As Integer
        Dim gridIndex As Integer
        gridIndex = dg.Rows.Add()
        SetViewItem(dg.Rows(gridIndex), viewItem)
        Return gridIndex
    End Function

    ''' <summary>
    ''' Column order is Use, Name, location, size, type name, contents. An item at (10, 20) sized 64
    ''' by 32 shows "10 , 20" and "64 x 32". Text items show their text and file items show their
    ''' file name. Replacing Tag here is what makes an edited item the one GetViewItemList returns.
    ''' </summary>
    Private Sub SetViewItem(Byval rowItem As DataGridViewRow, _
                            Byval viewItem As CViewItem)
        Dim contents As String
        Select Case viewItem.ItemType
            Case CViewItem.EViewItemType.Text
                contents = DirectCast(viewItem, CViewTextItem).Text
            Case CViewItem.EViewItemType.TextFile
                contents = DirectCast(viewItem, CViewTextFileItem).VidFilePathSet.VidFileName
            Case CViewItem.EViewItemType.ImageFile
                contents = DirectCast(viewItem, CViewImageFileItem).VidFilePathSet.VidFileName
            Case Else
                contents = ""
        End Select
        
        Dim location, size As String
        location = String.Format("{0} , {1}", viewItem.Location.X, viewItem.Location.Y)
        size = String.Format("{0} x {1}", viewItem.Size.Width, viewItem.Size.Height)
        
        rowItem.SetValues( _
            viewItem.Use, _
            viewItem.Name, _
            location, _
            size, _
            viewItem.ItemType.ToString(), _
            contents)

        rowItem.Tag = viewItem
    End Sub
#End Region


#Region " イベント：データグリッドビュー コントローラーボタンのクリック"
    ' // 追加ボタンクリック
    Private Sub dgc_AddButtonClick( _
                    ByVal sender As Object, _
                    ByVal e As CancelEventArgs _
                ) Handles dgc.AddButtonClick

        ' // 名前が被らないようにする
        Dim i, maxI As Integer
        Dim viewName As String
        ' The search starts from the row count, so with 3 rows the first name tried is ViewItem4.
        maxI = dg.RowCount
        i = maxI
        viewName = ""
        
        Dim itemType As CViewItem.EViewItemType = CViewItem.EViewItemType.Text
        ' A new item takes the type of the last row. An empty grid gives a text item, and a
        ' TextFile last row also falls to the text branch below.
        If maxI > 0 Then
            itemType = DirectCast(dg.Rows(maxI - 1).Tag, CViewItem).ItemType
        End If
            
        ' Continue Do leaves the row scan and tries the next number. If ViewItem4 is taken,
        ' ViewItem5 is tried. Exit Do is reached only after a full scan finds no match. Rows whose
        ' Tag cannot be read as an item throw inside the Try and are ignored.
        Do
            i += 1
            viewName = String.Format("ViewItem{0}", i)
            For Each row As DataGridViewRow In dg.Rows
                Try
                    Dim viewItem As CViewItem = DirectCast(row.Tag, CViewItem)
                    If viewItem.Name = viewName Then Continue Do
                Catch ex As Exception
                End Try
            Next
            Exit Do
        Loop
        
        ' // 新規アイテム作成
        Dim newItem As CViewItem
        Select Case itemType
            Case CViewItem.EViewItemType.ImageFile
                Dim imgItem As New CViewImageFileItem
                With imgItem
                    .VidFilePathSet.FolderPath = mDefaultFolderPath
                End With
                newItem = imgItem
            Case Else
                Dim txtItem As New CViewTextItem
                With txtItem
                    .Text = viewName 
                End With
                newItem = txtItem

        End Select

        With newItem
            .Name = viewName
            .Location = New Point(0, 0)
            .Size = mDefaultItemSize
        End With
        
        Dim gridIndex As Integer
        gridIndex = AddViewItem(newItem)

        ' Cell 1 is the Name column, so the new row becomes current and visible.
        dg.CurrentCell = dg.Rows(gridIndex).Cells(1)
        dg.Focus()

        e.Cancel = True
    End Sub


    ' // 編集ボタンクリック
    Private Sub dgc_EditButtonClick( _
                    ByVal sender As Object, _
                    ByVal e As CancelEventArgs _
                ) Handles dgc.EditButtonClick
        Dim rowItem As DataGridViewRow = dg.CurrentRow
        ' With no current row, for example after ClearSelection, the handler returns before
        ' e.Cancel is set.
        If rowItem Is Nothing Then Exit Sub

        Dim viewItem As CViewItem = DirectCast(rowItem.Tag, CViewItem)

        Using f As New frmViewItemEdit(viewItem, mVidList, mFontNameList, mDefaultFolderPath)
            Dim ret As DialogResult = f.ShowDialog(Me)
            Select Case ret
                Case Windows.Forms.DialogResult.OK
                    ' The row is redrawn only on OK. Any other result leaves the row and its Tag
                    ' as they were.
                    SetViewItem(rowItem, f.ViewItem)

            End Select

        End Using
        
        rowItem.Selected = True
        dg.Focus()

        e.Cancel = True

    End Sub


    ' // コピーボタンクリック
    Private Sub dgc_CopyButtonClick( _
                    ByVal sender As Object, _
                    ByVal e As CancelEventArgs _
                ) Handles dgc.CopyButtonClick
        Dim rowItem As DataGridViewRow = dg.CurrentRow
        If rowItem Is Nothing Then Exit Sub

        ' The copy is made with Clone, so renaming it below does not rename the source item.
        Dim viewItem As CViewItem = DirectCast(rowItem.Tag, CViewItem).Clone()
        
        '----名前が被らないようにする
        Dim viewName, baseName As String
        baseName = viewItem.Name
        viewName = baseName

        Dim i As Integer = 0
        ' Suffixes count up from 1 on the source name. "Logo" becomes "Logo_1", or "Logo_2" if
        ' that is taken, and copying "Logo_1" gives "Logo_1_1".
        Do
            i += 1
            viewName = String.Format("{0}_{1}", baseName, i)
            For Each row As DataGridViewRow In dg.Rows
                Try
                    Dim vi As CViewItem = DirectCast(row.Tag, CViewItem)
                    If vi.Name = viewName Then Continue Do
                Catch ex As Exception
                End Try
            Next
            Exit Do
        Loop
        viewItem.Name = viewName

        Dim index As Integer = rowItem.Index
        Dim newRowItem As DataGridViewRow
        ' Inserting at the source index puts the copy above the source row, which moves down by
        ' one.
        dg.Rows.Insert(index, New Object() {})
        newRowItem = dg.Rows(index)
        SetViewItem(newRowItem, viewItem)

        dg.Focus()
        e.Cancel = True
    End Sub

#End Region


#Region " イベント：データグリッドビュー全般"
    ' // チェックボックスの値変更
    Private Sub dg_CellCheckedChanged( _
                    ByVal sender As Object, _
                    ByVal e As DataGridViewCellEventArgs _
                ) Handles dg.CellCheckedChanged
        ' Rows without a Tag have no item to update, so they are skipped before the cast.
        If dg.Rows(e.RowIndex).Tag Is Nothing Then Exit Sub

        Dim viewItem As CViewItem = DirectCast(dg.Rows(e.RowIndex).Tag, CViewItem)
        Dim cell As DataGridViewCheckBoxCell = _
                DirectCast(dg.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell)
        Dim val As Boolean

        ' Only column 0, the Use checkbox, is written back to the item. Other checkbox columns
        ' change only the cell.
        Select Case e.ColumnIndex
            Case 0
                val = DirectCast(cell.Value, Boolean)

                If viewItem.Use <> val Then
                    viewItem.Use = val
                End If
        End Select
    End Sub
#End Region


#Region " 選択解除 "
    Public Sub ClearSelection()
        dg.ClearSelection()
        ' Setting CurrentCell to Nothing leaves CurrentRow empty, which makes the edit and copy
        ' handlers exit at their first check.
        dg.CurrentCell = Nothing
    End Sub
    Private Sub Control_Leave( _
                    ByVal sender As Object, _
                    ByVal e As EventArgs _
                )
        
        Me.ClearSelection()
    End Sub
#End Region

#Region " キー判定"
    Private Sub dg_KeyDown( ByVal sender As Object, _
                            ByVal e As KeyEventArgs ) _
                Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                Me.dgc.PerformAddButtonClick()
                ' Each key triggers the matching controller button. Only Enter is suppressed, so the grid
                ' does not also move to the next row.
                e.SuppressKeyPress = False

            Case Keys.Enter, Keys.Return
                Me.dgc.PerformEditButtonClick()
                e.SuppressKeyPress = True

            Case Keys.Delete
                Me.dgc.PerformDelButtonClick()
                e.SuppressKeyPress = False

        End Select
    End Sub

    Private Sub dg_CellDoubleClick( ByVal sender As Object, _
                                    ByVal e As DataGridViewCellEventArgs ) _
                    Handles dg.CellDoubleClick
        ' Negative indices come from header cells, which hold no item to edit.
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Me.dgc.PerformEditButtonClick()
    End Sub
#End Region

End Class
