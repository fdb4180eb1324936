' WinForms control subclasses that change default behaviour. The button, check box, combo box and
' numeric up-down classes take no focus on click, and two of them also adjust text sizing for
' Mono. DataGridViewEx fixes its layout options, double-buffers itself, selects a row on right
' click, commits cell edits at once and reports check-box changes through CellCheckedChanged.
' WebBrowserEx hooks the loaded document's body after each load and re-raises its mouse events as
' WinForms MouseEventArgs events.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Image

Public Class ButtonEx
    Inherits Button

    Public Sub New()
        ' Without the Selectable style the control does not take focus when clicked; the other
        ' simple subclasses below set the same.
        Me.SetStyle(ControlStyles.Selectable, False)
        ' Mono draws the caption in the button less 4 px a side (at least the font's height) and
        ' leaves out a line that does not fit whole, as a Japanese line from a taller fallback font
        ' often does. This padding gives that area the button's full height. .NET centres the
        ' caption alike either way: these buttons have no image, no AutoSize and no focus cue.
        Me.Padding = New Padding(0, -4, 0, -4)
    End Sub

End Class

Public Class CheckBoxEx
    Inherits CheckBox

    Public Sub New()
        Me.SetStyle(ControlStyles.Selectable, False)
    End Sub

End Class

Public Class ComboBoxEx
    Inherits ComboBox

    Public Sub New()
        Me.SetStyle(ControlStyles.Selectable, False)
    End Sub

    ''' <summary>
    ''' Mono sizes drop-down rows by Latin text and drops a line that does not fit whole; Japanese
    ''' glyphs from a fallback font can be taller. .NET ignores ItemHeight with DrawMode Normal.
    ''' </summary>
    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        ' Runs after the base handler so the new Font is the one measured.
        Me.ItemHeight = TextRenderer.MeasureText("あ", Me.Font).Height
    End Sub

End Class

Public Class NumericUpDownEx
    Inherits NumericUpDown

    Public Sub New()
        Me.SetStyle(ControlStyles.Selectable, False)
        BringUpDownTextToFront(Me)
    End Sub

End Class

Public Class DataGridViewEx
    Inherits DataGridView

#Region "Property"
#End Region

#Region "Event"
    ''' <summary>
    ''' Raised from OnCellValueChanged with the same arguments, only for cells of check-box columns.
    ''' </summary>
    Public Shadows Event CellCheckedChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

    Protected Overridable Shadows Sub OnCellCheckedChanged(ByVal e As DataGridViewCellEventArgs)
        RaiseEvent CellCheckedChanged(Me, e)
    End Sub
#End Region

#Region "プロパティ設定"
    ''' <summary>
    ''' DataGridViewExプロパティ
    ''' </summary>
    Protected Overrides Sub InitLayout()
        ' InitLayout runs after the grid is added to a container, so these values override earlier
        ' settings of the same properties.
        MyBase.InitLayout()

        With Me
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = False
            .EnableHeadersVisualStyles = False
        End With
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()

        Dim baseType As Type = GetType(DataGridView)
        ' DoubleBuffered is protected, so it is reached with NonPublic binding and set once the
        ' control is created, making the grid paint through an off-screen buffer.
        Dim prop As Reflection.PropertyInfo = baseType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        prop.SetValue(Me, True, Nothing)
    End Sub
#End Region

#Region "制御"
    ''' <summary>
    ''' 右クリック選択追加
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        Dim hti As DataGridView.HitTestInfo = HitTest(e.X, e.Y)
        Dim col As Integer = hti.ColumnIndex
        Dim row As Integer = hti.RowIndex

        ' Both indexes are -1 where no cell is hit, such as the empty area below the last row; a
        ' column header hit carries a column index and reaches neither branch.
        If col < 0 AndAlso row < 0 Then
            '選択解除
            ClearSelection()
            CurrentCell = Nothing
        ElseIf 0 <= col AndAlso 0 <= row AndAlso e.Button = System.Windows.Forms.MouseButtons.Right Then
            Try
                '同じ行をクリックしていても、選択されていなければ、選択を変更する
                If Not Me.Rows(row).Selected Then
                    '一旦すべての選択を解除する
                    ClearSelection()
                    CurrentCell = Nothing
                    '右クリックされたセルを選択する
                    Rows(row).Selected = True
                    CurrentCell = Rows(row).Cells(col)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)

        ' Only the highlight is dropped; CurrentCell stays, unlike in ResetSelect.
        ClearSelection()
    End Sub

    Public Shadows Sub ResetSelect()
        ' Each scroll step runs only when at least one row, or column, is on screen; the first
        ' visible row by index becomes the top row.
        If 0 < Me.DisplayedRowCount(True) Then
            Dim rowCount As Integer = Me.RowCount
            Dim row As Integer
            For row = 0 To rowCount - 1
                If Rows(row).Visible = True Then
                    FirstDisplayedScrollingRowIndex = row
                    Exit For
                End If
            Next row
        End If

        If 0 < Me.DisplayedColumnCount(True) Then
            Dim left As Integer = -1
            Dim colCount As Integer = Me.ColumnCount
            Dim col As Integer
            ' The visible column with the lowest DisplayIndex wins: with DisplayIndex 2, 0, 1 for
            ' columns 0, 1, 2 and column 1 hidden, left goes 0 then 2.
            For col = 0 To colCount - 1
                If Columns(col).Visible = True Then
                    If left < 0 Then
                        left = col
                    End If
                    If (Columns(col).DisplayIndex < Columns(left).DisplayIndex) Then
                        left = col
                    End If
                End If
            Next col
            If left >= 0 Then
                FirstDisplayedScrollingColumnIndex = left
            End If
        End If

        ClearSelection()
        CurrentCell = Nothing
    End Sub

    Protected Overrides Sub OnCurrentCellDirtyStateChanged(ByVal e As System.EventArgs)
        MyBase.OnCurrentCellDirtyStateChanged(e)

        ' Committing as soon as the cell turns dirty makes a check-box click change the value, and
        ' raise CellCheckedChanged, at once rather than when the cell is left.
        If Me.IsCurrentCellDirty Then
            CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Protected Overrides Sub OnCellValueChanged(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Mono keeps a cell that is in edit (EditOnEnter edits the first added row's cell) on its old
        ' value when the value is set in code, and writes that old value back when the edit ends.
        If Me.IsCurrentCellInEditMode AndAlso Not Me.IsCurrentCellDirty AndAlso Me.CurrentCellAddress = New Point(e.ColumnIndex, e.RowIndex) Then
            Me.CancelEdit()
        End If
        MyBase.OnCellValueChanged(e)

        Dim rowIndex As Integer = e.RowIndex
        Dim columnIndex As Integer = e.ColumnIndex

        If 0 <= columnIndex AndAlso 0 <= rowIndex AndAlso TypeOf Me.Columns(columnIndex) Is DataGridViewCheckBoxColumn Then
            OnCellCheckedChanged(e)
        End If
    End Sub

    Protected Overrides Sub OnCellDoubleClick(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Double clicks on check-box cells raise no CellDoubleClick, so its handlers see only
        ' other cells.
        If 0 <= e.ColumnIndex AndAlso 0 <= e.RowIndex AndAlso TypeOf Me.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
            Return
        End If
        MyBase.OnCellDoubleClick(e)
    End Sub
#End Region

End Class


Public Class WebBrowserEx
    Inherits WebBrowser

#Region "マウスイベント"
    ''' <summary>
    ''' WebBrowser does not raise the Control mouse events, so these Shadows events, fed from the
    ''' document body, hide them for code bound through a WebBrowserEx reference.
    ''' </summary>
    Public Shadows Event MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Shadows Event MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Shadows Event MouseEnter(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Shadows Event MouseLeave(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Shadows Event MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event MouseOver(ByVal sender As Object, ByVal e As MouseEventArgs)

    ''' <summary>
    ''' Only MouseOver goes through an overridable method; the shadowed events are raised directly
    ''' from the body handlers.
    ''' </summary>
    Protected Overridable Sub OnMouseOver(ByVal e As MouseEventArgs)
        RaiseEvent MouseOver(Me, e)
    End Sub

    ''' <summary>
    ''' Reassigning this WithEvents field moves the Body_ handlers from the old body to the new one
    ''' on every load.
    ''' </summary>
    Private WithEvents mBody As HtmlElement

    Protected Overrides Sub OnDocumentCompleted(ByVal e As WebBrowserDocumentCompletedEventArgs)
        ' Set before the base call raises DocumentCompleted, so body events are already hooked
        ' when its handlers run.
        mBody = Me.Document.Body

        MyBase.OnDocumentCompleted(e)
    End Sub

    Private Sub Body_MouseDown(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles mBody.MouseDown
        ' Coordinates come from ClientMousePosition; down and up report one click, the other
        ' events zero, and the wheel delta is always 0.
        RaiseEvent MouseDown(Me, New MouseEventArgs(e.MouseButtonsPressed, 1, e.ClientMousePosition.X, e.ClientMousePosition.Y, 0))
    End Sub

    Private Sub Body_MouseUp(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles mBody.MouseUp
        RaiseEvent MouseUp(Me, New MouseEventArgs(e.MouseButtonsPressed, 1, e.ClientMousePosition.X, e.ClientMousePosition.Y, 0))
    End Sub

    Private Sub Body_MouseEnter(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles mBody.MouseEnter
        RaiseEvent MouseEnter(Me, New MouseEventArgs(MouseButtons.None, 0, e.ClientMousePosition.X, e.ClientMousePosition.Y, 0))
    End Sub

    Private Sub Body_MouseLeave(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles mBody.MouseLeave
        RaiseEvent MouseLeave(Me, New MouseEventArgs(MouseButtons.None, 0, e.ClientMousePosition.X, e.ClientMousePosition.Y, 0))
    End Sub

    Private Sub Body_MouseMove(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles mBody.MouseMove
        RaiseEvent MouseMove(Me, New MouseEventArgs(e.MouseButtonsPressed, 0, e.ClientMousePosition.X, e.ClientMousePosition.Y, 0))
    End Sub

    Private Sub Body_MouseOver(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles mBody.MouseOver
        OnMouseOver(New MouseEventArgs(MouseButtons.None, 0, e.ClientMousePosition.X, e.ClientMousePosition.Y, 0))
    End Sub
#End Region

End Class
