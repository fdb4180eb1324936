''' <summary>
''' A user control that lets the user pick or type a value for one selector item through the combo
''' box cbo, and exposes that value through ISelectorItemControl. SetSelectorItem must run first: it
''' stores the selector and item, chooses a pick-only or editable combo style, and refills the list.
''' mValue holds the current value. In pick-only style it follows SelectedIndexChanged, otherwise
''' TextChanged, and each update raises ValueChanged. A TextListUpdated event from the item rebuilds
''' the list and resets the value.
''' </summary>
Public Class SelectorList
    Implements ISelectorItemControl

    Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Implements ISelectorItemControl.ValueChanged
    Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
        RaiseEvent ValueChanged(Me, e)
    End Sub

    Private mSelector As CSelector
    Private WithEvents mSelectorItem As CSelectorListItem
    ''' <summary>
    ''' Stays "" until a change handler records the combo text; ChangeValue(Integer) uses it as its
    ''' starting position.
    ''' </summary>
    Private mValue As String = ""
    Private mGroupFilterFlag As Boolean = False

    Public ReadOnly Property SelectorID() As String Implements ISelectorItemControl.SelectorID
        Get
            If Not (mSelector Is Nothing) Then
                Return mSelector.ID
            End If
            Return ""
        End Get
    End Property
    Public ReadOnly Property ItemID() As String Implements ISelectorItemControl.ItemID
        Get
            If Not (mSelectorItem Is Nothing) Then
                Return mSelectorItem.ID
            End If
            Return ""
        End Get
    End Property
    Public ReadOnly Property Vid() As String Implements ISelectorItemControl.Vid
        Get
            Return GetVid(mSelector, mSelectorItem)
        End Get
    End Property
    Public ReadOnly Property Value() As String Implements ISelectorItemControl.Value
        Get
            Return mValue
        End Get
    End Property

    Public ReadOnly Property GroupFilterFlag() As Boolean
        Get
            Return mGroupFilterFlag
        End Get
    End Property

    Public Sub SetSelectorItem(ByVal selector As CSelector, ByVal selectorItem As CSelectorListItem)
        mSelector = selector
        mSelectorItem = selectorItem

        With mSelectorItem
            ' The style decides which handler records the value: DropDownList uses
            ' SelectedIndexChanged, DropDown uses TextChanged.
            If (.SelectOnly = True) Then
                cbo.DropDownStyle = ComboBoxStyle.DropDownList
            Else
                cbo.DropDownStyle = ComboBoxStyle.DropDown
            End If

            mGroupFilterFlag = .GroupFilterFlag

            ' value クリア
            mValue = ""
            cbo.Items.Clear()

            Dim list As List(Of String) = .GetTextList
            ' 初期値として先頭に空白を追加
            If list.Count = 0 OrElse list(0).Length > 0 Then
                cbo.Items.Add("")
            End If
            For Each Item As String In list
                cbo.Items.Add(Item)
            Next
            cbo.SelectedIndex = 0
        End With
    End Sub

    Public Sub ActionFocus() Implements ISelectorItemControl.ActionFocus
        cbo.Focus()
        cbo.SelectAll()
    End Sub
    Public Sub ChangeValue(ByVal value As String) Implements ISelectorItemControl.ChangeValue
        Select Case cbo.DropDownStyle
            Case ComboBoxStyle.DropDownList
                ' FindStringExact gives -1 for an unknown value, and Max turns that into 0, the
                ' blank entry.
                Dim pos As Integer = Math.Max(0, cbo.FindStringExact(value))
                If cbo.SelectedIndex <> pos Then
                    cbo.SelectedIndex = pos
                End If
            Case Else
                ' In editable style any text is accepted, even text not in the list.
                If cbo.Text <> value Then
                    cbo.Text = value
                End If
        End Select
    End Sub
    Public Sub ChangeValue(ByVal number As Integer) Implements ISelectorItemControl.ChangeValue
        Dim pos As Integer = Math.Max(0, cbo.FindStringExact(mValue))
        ' Steps from the current value's index and clamps to the list. With 5 items and the value
        ' at index 3, number 4 gives Min(4, 7) = 4. An unknown value starts from 0.
        Dim target As Integer = Math.Max(0, Math.Min(cbo.Items.Count - 1, pos + number))
        If cbo.SelectedIndex <> target Then
            cbo.SelectedIndex = target
        End If
    End Sub

    Private Sub ActionAutoHeight()
        ' Keeps the control 4 pixels taller than the combo box.
        Dim hh As Integer = cbo.Height + 4
        If Me.Height <> hh Then
            Me.Height = hh
        End If
    End Sub
    Private Sub cbo_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo.SizeChanged
        ActionAutoHeight()
    End Sub

    Private Sub mSelectorItem_TextListUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mSelectorItem.TextListUpdated
        ' The rebuild re-reads the text list and puts the selection back on the blank entry.
        SetSelectorItem(mSelector, mSelectorItem)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo.SelectedIndexChanged
        Select Case cbo.DropDownStyle
            Case ComboBoxStyle.DropDownList
                ' In pick-only style the selected entry's text is the value.
                mValue = cbo.Text
                OnValueChanged(New System.EventArgs)
        End Select
    End Sub
    Private Sub cbo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo.TextChanged
        Select Case cbo.DropDownStyle
            Case ComboBoxStyle.DropDownList
                ' 処理を行わない
            Case Else
                mValue = cbo.Text
                OnValueChanged(New System.EventArgs)
        End Select
    End Sub
End Class
