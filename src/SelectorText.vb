''' <summary>
''' Edits a selector item's value as free text in a text box, with an optional button that opens a
''' separate edit form tied to this control. Every text change, typed or set through ChangeValue,
''' copies the text into the value and raises ValueChanged. SetSelectorItem binds the selector and
''' item, closes any edit form left from earlier and shows the button only when the item asks for
''' it.
''' </summary>
Public Class SelectorText
    Implements ISelectorItemControl

    Public Event ValueChanged As ISelectorItemControl.ValueChangedEventHandler Implements ISelectorItemControl.ValueChanged
    Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
        RaiseEvent ValueChanged(Me, e)
    End Sub

    Private mSelector As CSelector              '関連するセレクタ
    Private mSelectorItem As CSelectorTextItem  '関連するセレクタアイテム
    Private mValue As String = ""               '現在の値
    Private mEditForm As frmSelectorTextEdit
    Public ReadOnly Property SelectorID() As String Implements ISelectorItemControl.SelectorID
        Get
            If mSelector IsNot Nothing Then Return mSelector.ID
            Return ""
        End Get
    End Property
    Public ReadOnly Property ItemID() As String Implements ISelectorItemControl.ItemID
        Get
            If mSelectorItem IsNot Nothing Then Return mSelectorItem.ID
            Return ""
        End Get
    End Property
    Public ReadOnly Property Vid() As String Implements ISelectorItemControl.Vid
        Get
            Return Common.GetVid(mSelector, mSelectorItem)
        End Get
    End Property

    Public ReadOnly Property Value() As String Implements ISelectorItemControl.Value
        Get
            Return mValue
        End Get
    End Property

    Public Sub SetSelectorItem(ByVal selector As CSelector, ByVal selectorItem As CSelectorTextItem)
        Me.mSelector = selector
        Me.mSelectorItem = selectorItem

        ' Any form built earlier is closed and dropped, so the next button click creates a fresh
        ' one.
        If mEditForm IsNot Nothing Then
            If Not mEditForm.IsDisposed Then
                mEditForm.CloseForm()
            End If
            mEditForm = Nothing
        End If

        With mSelectorItem
            pnlButton.Visible = .UseEditButton


        End With

        ' The caption becomes "selector name - item name", which needs both selector and item to
        ' be non-null.
        Me.Text = String.Format("{0} - {1}", mSelector.Name, mSelectorItem.Name)
    End Sub

    Public Sub ActionFocus() Implements ISelectorItemControl.ActionFocus
        txt.Focus()
        txt.SelectAll()
    End Sub

    Public Sub ChangeValue(ByVal value As String) Implements ISelectorItemControl.ChangeValue
        ' Assigning only on a difference avoids a TextChanged and a ValueChanged for an unchanged
        ' value.
        If Not txt.Text = value Then
            txt.Text = value
        End If
    End Sub
    Public Sub ChangeValue(ByVal number As Integer) Implements ISelectorItemControl.ChangeValue
        Try
            Dim nValue As Integer
            ' When TryParse fails, Val reads the leading numeric part, e.g. "12abc" gives 12, and
            ' +3 sets "15". Overflow from CInt or from the addition is caught and ignored, so the
            ' text stays as it was.
            If Not Integer.TryParse(mValue, nValue) Then nValue = CInt(Val(mValue))
            ChangeValue((nValue + number).ToString)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn.Click
        ' The form is created once and reused, and is shown owned by the parent form only while it
        ' is hidden.
        If mEditForm Is Nothing Then mEditForm = New frmSelectorTextEdit(Me)
        If Not mEditForm.Visible Then mEditForm.Show(Me.ParentForm)
    End Sub

    Private Sub ActionAutoHeight()
        ' Keeps the control's height at the text box height plus 4 pixels.
        Dim fitHeight As Integer = txt.Height + 4
        If Me.Height <> fitHeight Then Me.Height = fitHeight
    End Sub

    Private Sub ChangeButtonWidth()
        ' The button panel is sized to lblWidth's width plus 26 pixels, so it follows the label
        ' whenever the label resizes.
        Dim plusWidth As Integer = Me.lblWidth.Width + 26
        If pnlButton.Width <> plusWidth Then pnlButton.Width = plusWidth
    End Sub

    Private Sub txt_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt.SizeChanged
        ActionAutoHeight()
    End Sub

    Private Sub lblWidth_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lblWidth.SizeChanged
        ChangeButtonWidth()
    End Sub

    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt.TextChanged
        ' This is the only place mValue changes, so Value always equals the text box's text.
        mValue = txt.Text
        OnValueChanged(New EventArgs)
        Return
    End Sub

End Class
