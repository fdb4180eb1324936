''' <summary>
''' A read-only text row that shows a label item's text and sizes itself to match another kind of
''' row. An invisible control of the kind named by the item's HeightType is kept as a child. Font
''' changes are passed to that control, and its SizeChanged makes this control copy its height, so a
''' label lines up with a list, number, switch or text row. Its value is the label's text, updated
''' through ChangeValue and reported by ValueChanged.
''' </summary>
Public Class SelectorLabel
  Implements ISelectorItemControl

#Region "イベント"
  Public Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements ISelectorItemControl.ValueChanged
  Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
    RaiseEvent ValueChanged(Me, e)
  End Sub
#End Region

#Region "メンバ変数"
  Private mSelector As CSelector
  Private mSelectorItem As CSelectorLabelItem

  ''' <summary>
  ''' Mirrors lbl.Text; after the first copy from the item it is updated only in lbl_TextChanged.
  ''' </summary>
  Private mValue As String = ""
  Private WithEvents mAutoHeightControl As Control
#End Region

#Region "プロパティ"
  Public ReadOnly Property SelectorID() As String Implements ISelectorItemControl.SelectorID
    Get
      If mSelector Is Nothing = False Then
        Return mSelector.ID
      End If
      Return ""
    End Get
  End Property
  Public ReadOnly Property ItemID() As String Implements ISelectorItemControl.ItemID
    Get
      If mSelectorItem Is Nothing = False Then
        Return mSelectorItem.ID
      End If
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
#End Region

#Region "内部処理"
  Public Sub SetSelectorItem(ByVal selector As CSelector, ByVal selectorItem As CSelectorLabelItem)
    mSelector = selector
    mSelectorItem = selectorItem

    With mSelectorItem
      mValue = .Text
      lbl.BackColor = .BackColor
      lbl.ForeColor = .ForeColor
      ' Setting lbl.Text here raises ValueChanged when the text differs; Selector attaches its
      ' handler only after this method returns.
      lbl.Text = mValue

      Dim ctl As Control
      Select Case .HeightType
        Case CSelectorItem.ESelectorItemType.List : ctl = New SelectorList
        Case CSelectorItem.ESelectorItemType.Number : ctl = New SelectorNumber
        Case CSelectorItem.ESelectorItemType.Switch : ctl = New SelectorSwitch
        Case Else : ctl = New SelectorText
      End Select
      With ctl
        .Font = Me.Font
        .Visible = False
        Me.Controls.Add(ctl)
      End With

      ' Assigning the WithEvents field hooks its SizeChanged, so later font changes keep this
      ' height in step.
      mAutoHeightControl = ctl

      Me.ActionAutoHeight()
    End With

  End Sub


  Public Sub ActionFocus() Implements ISelectorItemControl.ActionFocus

  End Sub
  ''' <summary>
  ''' Unchanged text returns early, so no ValueChanged is raised for it.
  ''' </summary>
  Public Sub ChangeValue(ByVal value As String) Implements ISelectorItemControl.ChangeValue
    If lbl.Text = value Then
      Return
    End If

    lbl.Text = value
  End Sub
  Public Sub ChangeValue(ByVal number As Integer) Implements ISelectorItemControl.ChangeValue
    Try
      Dim v As Integer
      ' Falls back to Val for text that is not a plain integer: "12abc" gives 12 and "3.7" rounds
      ' to 4, so adding 5 yields "17" or "9". An overflow is caught and leaves the text unchanged.
      If Integer.TryParse(mValue, v) = False Then
        v = CInt(Val(mValue))
      End If

      Me.ChangeValue((v + number).ToString())

    Catch ex As Exception
    End Try

  End Sub

  Private Sub lbl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl.TextChanged
    mValue = lbl.Text
    OnValueChanged(New EventArgs())
  End Sub

  Private Sub ActionAutoHeight()
    If mAutoHeightControl Is Nothing = True Then
      Return
    End If

    If Me.Height = mAutoHeightControl.Height Then
      Return
    End If
    Me.Height = mAutoHeightControl.Height
  End Sub
  ''' <summary>
  ''' FontChanged can fire before SetSelectorItem, when there is no hidden control yet.
  ''' </summary>
  Private Sub SelectorLabel_FontChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FontChanged
    If mAutoHeightControl Is Nothing = True Then
      Return
    End If
    mAutoHeightControl.Font = Me.Font
  End Sub


  Private Sub mAutoHeightControl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mAutoHeightControl.SizeChanged
    Me.ActionAutoHeight()
  End Sub
#End Region

End Class
