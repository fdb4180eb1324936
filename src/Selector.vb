''' <summary>
''' A container control that builds one child editor per selector item, stacks them top to bottom,
''' and can add a player control that fills the remaining space. SetSelectorItem must run first,
''' since it creates the child controls and the player that the other members look up; UsePlayer has
''' to be set before it, and SetPlayerManager after it. Value changes from every child and from the
''' player arrive at one handler. That handler re-raises them as SelectorItemValueChanged and, for
''' group-filter lists, first regroups the player and raises GroupChanged. Lookups by item ID go
''' through GetSelectorItemControl, where an empty ID selects the player.
''' </summary>
Public Class Selector

#Region "メンバ変数"
  Public Event SelectorItemValueChanged(ByVal sender As Object, ByVal e As SelectorControlEventArgs)
  Protected Overridable Sub OnSelectorItemValueChanged(ByVal e As SelectorControlEventArgs)
    RaiseEvent SelectorItemValueChanged(Me, e)
  End Sub
  Public Event GroupChanged(ByVal sender As Object, ByVal e As GroupEventArgs)
  Protected Overridable Sub OnGroupChanged(ByVal e As GroupEventArgs)
    RaiseEvent GroupChanged(Me, e)
  End Sub


  ''' <summary>
  ''' Read only in SetSelectorItem, so changing it later has no effect until that method runs again.
  ''' </summary>
  Private mUsePlayer As Boolean = False
  Private mSelector As CSelector
  ''' <summary>
  ''' The selector's own items followed by the extra items passed to SetSelectorItem, cleared and
  ''' rebuilt on each call.
  ''' </summary>
  Private mSelectorItemList As New List(Of CSelectorItem)
  Private mPlayerItems As CPlayerItems

  ''' <summary>
  ''' One entry per item of a supported type, in the same order as mSelectorItemList; the player is
  ''' kept apart in mSelectorPlayer.
  ''' </summary>
  Private mSelectorItemControlList As New List(Of ISelectorItemControl)

  ''' <summary>
  ''' Nothing when UsePlayer was False at build time or once the handle is destroyed; the
  ''' player-related members then return a default or do nothing.
  ''' </summary>
  Private mSelectorPlayer As SelectorPlayer
#End Region

#Region "プロパティ"
  Public Property UsePlayer() As Boolean
    Get
      Return mUsePlayer
    End Get
    Set(ByVal value As Boolean)
      mUsePlayer = value
    End Set
  End Property
  Public ReadOnly Property ID() As String
    Get
      If mSelector Is Nothing = True Then
        Return ""
      End If
      Return mSelector.ID
    End Get
  End Property
  Public ReadOnly Property Selector() As CSelector
    Get
      Return mSelector
    End Get
  End Property
  Public ReadOnly Property SelectorPlayer() As SelectorPlayer
    Get
      Return mSelectorPlayer
    End Get
  End Property
  Public Property PlayerNumberVisible() As Boolean
    Get
      If mSelectorPlayer Is Nothing = True Then
        Return False
      End If
      Return mSelectorPlayer.PlayerNumberVisible
    End Get
    Set(ByVal value As Boolean)
      If mSelectorPlayer Is Nothing = True Then
        Return
      End If
      mSelectorPlayer.PlayerNumberVisible = value
    End Set
  End Property

  ''' <summary>
  ''' Looks first for a child control with this ID, then asks the current player for the item
  ''' through mPlayerItems. Only without a player does it fall back to Value(), which then returns
  ''' an empty string. An empty ID resolves to the player itself, so Value("") equals the player's
  ''' value.
  ''' </summary>
  Public Overloads ReadOnly Property Value(ByVal itemID As String) As String
    Get
      Dim selectorItemControl As ISelectorItemControl = GetSelectorItemControl(itemID)
      If selectorItemControl Is Nothing = False Then
        Return selectorItemControl.Value
      End If
      If mSelectorPlayer Is Nothing = False Then
        Dim currentPlayer As CPlayer = mSelectorPlayer.Player
        Return currentPlayer(mPlayerItems, itemID)
      End If
      Return Me.Value
    End Get
  End Property
  Public Overloads ReadOnly Property Value() As String
    Get
      If mSelectorPlayer Is Nothing = False Then
        Return mSelectorPlayer.Value
      End If
      Return ""
    End Get
  End Property
  Public Property Player() As CPlayer
    Get
      If mSelectorPlayer Is Nothing = True Then
        Return Nothing
      End If
      Return mSelectorPlayer.Player
    End Get
    Set(ByVal value As CPlayer)
      If mSelectorPlayer Is Nothing = True Then
        Return
      End If
      mSelectorPlayer.Player = value
    End Set
  End Property
#End Region

#Region "継承。オーバーライド"
  Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
    MyBase.OnHandleCreated(e)

  End Sub


  Protected Overrides Sub OnHandleDestroyed(ByVal e As System.EventArgs)
    ' Dropping the reference makes Value, Player and the other player members return defaults once
    ' the control is torn down.
    mSelectorPlayer = Nothing

    MyBase.OnHandleDestroyed(e)
  End Sub

#End Region

#Region "内部処理"
  Public Sub SetSelectorItem(ByVal selector As CSelector, ByVal selectorItemList As List(Of CSelectorItem))
    mSelector = selector
    With mSelectorItemList
      .Clear()
      ' Own items come first, so their rows are stacked above those of the extra items.
      For Each selectorItem As CSelectorItem In mSelector.SelectorItemList
        .Add(selectorItem)
      Next
      For Each selectorItem As CSelectorItem In selectorItemList
        .Add(selectorItem)
      Next
    End With

    mSelectorItemControlList.Clear()
    Dim totalHeight As Integer = 0
    For Each selectorItem As CSelectorItem In mSelectorItemList
      Dim ctl As Control
      Dim selectorItemControl As ISelectorItemControl
      ' Items of any other type are skipped entirely: no control, no handler and no entry in
      ' mSelectorItemControlList.
      Select Case selectorItem.ItemType
        Case CSelectorItem.ESelectorItemType.Switch
          Dim s As New SelectorSwitch
          ' The font is set before SetSelectorItem so the child already has it while it
          ' initializes.
          s.Font = Me.Font
          s.SetSelectorItem(mSelector, DirectCast(selectorItem, CSelectorSwitchItem))
          ctl = s
          selectorItemControl = s
        Case CSelectorItem.ESelectorItemType.List
          Dim s As New SelectorList
          s.Font = Me.Font
          s.SetSelectorItem(mSelector, DirectCast(selectorItem, CSelectorListItem))
          ctl = s
          selectorItemControl = s
        Case CSelectorItem.ESelectorItemType.Number
          Dim s As New SelectorNumber
          s.Font = Me.Font
          s.SetSelectorItem(mSelector, DirectCast(selectorItem, CSelectorNumberItem))
          ctl = s
          selectorItemControl = s
        Case CSelectorItem.ESelectorItemType.Text
          Dim s As New SelectorText
          s.Font = Me.Font
          s.SetSelectorItem(mSelector, DirectCast(selectorItem, CSelectorTextItem))
          ctl = s
          selectorItemControl = s
        Case CSelectorItem.ESelectorItemType.TextFile
          Dim s As New SelectorTextFile
          s.Font = Me.Font
          s.SetSelectorItem(mSelector, DirectCast(selectorItem, CSelectorTextFileItem))
          ctl = s
          selectorItemControl = s
        Case CSelectorItem.ESelectorItemType.Label
          Dim s As New SelectorLabel
          s.Font = Me.Font
          s.SetSelectorItem(mSelector, DirectCast(selectorItem, CSelectorLabelItem))
          ctl = s
          selectorItemControl = s
        Case Else
          Continue For
      End Select

      ' Unused items still get a hidden control, so they keep a value and appear in
      ' GetAllSelectorData, but their height is not counted. Example: visible rows of 24 and 30
      ' plus a hidden row give a totalHeight of 54.
      If selectorItem.Use = True Then
        totalHeight += Me.AddControl(ctl, DockStyle.Top)
      Else
        ctl.Visible = False
        Me.AddControl(ctl, DockStyle.Top)
      End If
      ctl.TabStop = False

      ' Handlers are attached after the child's SetSelectorItem, so events raised while the child
      ' initializes do not reach this control.
      AddHandler selectorItemControl.ValueChanged, AddressOf SelectorItemControl_ValueChanged

      mSelectorItemControlList.Add(selectorItemControl)
    Next

    If mUsePlayer = True Then
      Dim playerControl As New SelectorPlayer
      playerControl.Font = Me.Font
      ' Added last and brought to front, the Fill-docked player is laid out after all Top-docked
      ' rows and takes whatever height is left, which is why Me.Height is fixed only when there is
      ' no player.
      AddControl(playerControl, DockStyle.Fill)
      playerControl.TabStop = True
      AddHandler playerControl.ValueChanged, AddressOf SelectorItemControl_ValueChanged

      mSelectorPlayer = playerControl
    Else
      Me.Height = totalHeight
      mSelectorPlayer = Nothing
    End If

  End Sub
  ''' <summary>
  ''' Each new control is brought to the front of the z-order, and WinForms docks from the back of
  ''' the z-order, so rows appear top to bottom in the order they are added. Returns the control's
  ''' height for the caller's running total.
  ''' </summary>
  Private Function AddControl(ByVal ctl As Control, ByVal dockStyle As DockStyle) As Integer
    Me.Controls.Add(ctl)
    With ctl
      .Dock = dockStyle
      .BringToFront()
    End With
    Return ctl.Height
  End Function

  ''' <summary>
  ''' The player items are kept even without a player because Value(itemID) uses them. The manager
  ''' is passed on only when a player exists, so this call has to follow SetSelectorItem.
  ''' </summary>
  Public Sub SetPlayerManager(ByVal playerItems As CPlayerItems, ByVal playerManager As CPlayerManager)
    mPlayerItems = playerItems
    If mSelectorPlayer Is Nothing = False Then
      mSelectorPlayer.SetPlayerManager(mSelector, playerManager)
    End If
  End Sub

  ''' <summary>
  ''' Applies the font to every child and to the player, and returns the sum of their heights
  ''' afterwards, hidden rows included. This control's own Font and Height are left to the caller.
  ''' </summary>
  Public Function SetFont(ByVal font As Font) As Integer
    Dim totalHeight As Integer = 0
    For Each selectorItemControl As ISelectorItemControl In mSelectorItemControlList
      If TypeOf (selectorItemControl) Is Control = False Then
        Continue For
      End If
      Dim ctl As Control = DirectCast(selectorItemControl, Control)

      ctl.Font = font
      totalHeight += ctl.Height
    Next
    If mSelectorPlayer Is Nothing = False Then
      mSelectorPlayer.Font = font
      totalHeight += mSelectorPlayer.Height
    End If
    Return totalHeight
  End Function

  ''' <summary>
  ''' Sets the group for the given ID through the player's indexer; with no player the call is
  ''' ignored.
  ''' </summary>
  Public Sub ChangeGroup(ByVal id As String, ByVal group As String)
    If mSelectorPlayer Is Nothing = True Then
      Return
    End If
    mSelectorPlayer(id) = group
  End Sub
  ''' <summary>
  ''' Searches only the child controls, so unlike GetSelectorItemControl an empty ID is not mapped
  ''' to the player.
  ''' </summary>
  Public Function ItemIDExists(ByVal itemID As String) As Boolean
    Dim find As ISelectorItemControl
    find = mSelectorItemControlList.Find( _
      Function(p As ISelectorItemControl) As Boolean
        Return (p.ItemID = itemID)
      End Function)
    If find Is Nothing = True Then
      Return False
    End If
    Return True
  End Function

  ''' <summary>
  ''' A non-empty ID returns the first child whose ItemID matches, or Nothing. An empty ID returns
  ''' the player, which may itself be Nothing. ActionFocus and both ChangeValue overloads rely on
  ''' this, so an empty ID addresses the player.
  ''' </summary>
  Public Function GetSelectorItemControl(ByVal itemID As String) As ISelectorItemControl
    If itemID.Length > 0 Then
      Return mSelectorItemControlList.Find( _
      Function(p As ISelectorItemControl) As Boolean
        Return (p.ItemID = itemID)
      End Function)
    End If
    Return mSelectorPlayer

  End Function
  Public Sub ActionFocus(ByVal itemID As String)
    Dim selectorItemControl As ISelectorItemControl = GetSelectorItemControl(itemID)
    If selectorItemControl Is Nothing = False Then
      selectorItemControl.ActionFocus()
    End If
  End Sub
  Public Overloads Sub ChangeValue(ByVal itemID As String, ByVal value As String)
    Dim selectorItemControl As ISelectorItemControl = GetSelectorItemControl(itemID)
    If selectorItemControl Is Nothing = False Then
      selectorItemControl.ChangeValue(value)
    End If
  End Sub
  ''' <summary>
  ''' The integer is passed to the child unchanged; a SelectorLabel, for one, adds it to its current
  ''' numeric value.
  ''' </summary>
  Public Overloads Sub ChangeValue(ByVal itemID As String, ByVal number As Integer)
    Dim selectorItemControl As ISelectorItemControl = GetSelectorItemControl(itemID)
    If selectorItemControl Is Nothing = False Then
      selectorItemControl.ChangeValue(number)
    End If
  End Sub
  Public Sub ClearPlayer()
    If mSelectorPlayer Is Nothing = True Then
      Return
    End If
    mSelectorPlayer.ChangeValue("")
  End Sub

  ''' <summary>
  ''' Labels are skipped because their value is their display text, which clearing would erase.
  ''' </summary>
  Public Sub ClearAllItems()
    For Each selectorItemControl As ISelectorItemControl In mSelectorItemControlList
      If TypeOf (selectorItemControl) Is SelectorLabel = True Then
        Continue For
      End If
      selectorItemControl.ChangeValue("")
    Next
    ClearPlayer()
  End Sub

  ''' <summary>
  ''' Returns pairs of Vid and value in child order, with the player last. Labels are included only
  ''' when labelFlag is True; hidden items are always included.
  ''' </summary>
  Public Function GetAllSelectorData(ByVal labelFlag As Boolean) As List(Of KeyValuePair(Of String, String))
    Dim result As New List(Of KeyValuePair(Of String, String))
    For Each selectorItemControl As ISelectorItemControl In mSelectorItemControlList
      If labelFlag = False Then
        If TypeOf (selectorItemControl) Is SelectorLabel = True Then
          Continue For
        End If
      End If
      result.Add(New KeyValuePair(Of String, String)(selectorItemControl.Vid, selectorItemControl.Value))
    Next
    If mSelectorPlayer Is Nothing = False Then
      result.Add(New KeyValuePair(Of String, String)(mSelectorPlayer.Vid, mSelectorPlayer.Value))
    End If
    Return result
  End Function

  ''' <summary>
  ''' Only SelectorTextFile children are refreshed from the table; all other children are left as
  ''' they are.
  ''' </summary>
  Public Sub UpdateCheckAllSelectorItemValue(ByVal selectorTable As SelectorTable)
    For Each selectorItemControl As ISelectorItemControl In mSelectorItemControlList
      If TypeOf (selectorItemControl) Is SelectorTextFile Then
        Dim s As SelectorTextFile = DirectCast(selectorItemControl, SelectorTextFile)
        s.UpdateValue(selectorTable)
      End If
    Next

  End Sub

  Private Sub SelectorItemControl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ' The exact-type check matches SelectorList itself but not classes derived from it. A
    ' group-filter list regroups this control's own player with its value before GroupChanged is
    ' raised, so handlers already see the new grouping.
    If sender.GetType() Is GetType(SelectorList) Then
      Dim s As SelectorList = DirectCast(sender, SelectorList)
      If s.GroupFilterFlag = True Then
        Dim groupEventArgs As New GroupEventArgs(Me.ID, s.ItemID, s.Value)
        Me.ChangeGroup(groupEventArgs.ID, groupEventArgs.Group)
        OnGroupChanged(groupEventArgs)
      End If
    End If
    ' Runs for every child and for the player as well, after any group handling.
    If TypeOf (sender) Is ISelectorItemControl = True Then
      OnSelectorItemValueChanged(New SelectorControlEventArgs(DirectCast(sender, ISelectorItemControl)))
    End If
  End Sub
#End Region
End Class

''' <summary>
''' Carries the child or player whose value changed, so handlers can read its ItemID, Vid and Value.
''' </summary>
Public Class SelectorControlEventArgs
  Inherits System.EventArgs

  Private mSelectorItemControl As ISelectorItemControl
  Public ReadOnly Property SelectorItemControl() As ISelectorItemControl
    Get
      Return mSelectorItemControl
    End Get
  End Property

  Public Sub New(ByVal selectorItemControl As ISelectorItemControl)
    MyBase.New()

    mSelectorItemControl = selectorItemControl
  End Sub
End Class
