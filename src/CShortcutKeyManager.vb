' Maps shortcut keys to operation items and raises ActionOperation when a pressed combination
' matches. Built-in operations for new, open and save on Ctrl+N, Ctrl+O and Ctrl+S are created in
' Init and checked before the user's list, which SetOperationItemList replaces together with the
' deduplicated key list read through ShortcutKeyList. The event argument classes carry an
' operation item, a shortcut key or a numeric ID.
Option Strict On
Option Explicit On

Public Class CShortcutKeyManager

#Region "イベントの定義"
    Public Event ActionOperation(ByVal sender As Object, ByVal e As OperationEventArgs)
    Protected Overridable Sub OnActionOperation(ByVal e As OperationEventArgs)
        RaiseEvent ActionOperation(Me, e)
    End Sub
#End Region


    Private WithEvents mMenuItemManager As CMenuItemManager

    ''' <summary>
    ''' Built-in operations, filled by Init and not reassigned afterwards.
    ''' </summary>
    Private mAppOperationItemList As New List(Of COperationItem)
    Private mUserOperationItemList As New List(Of COperationItem)
    Private mShortcutKeyList As New List(Of CShortcutKey)

#Region "プロパティ"
    Public ReadOnly Property ShortcutKeyList() As List(Of CShortcutKey)
        Get
            Return mShortcutKeyList
        End Get
    End Property
#End Region


#Region "生成と初期化"
    Public Sub New( _
        ByVal menuItemManager As CMenuItemManager _
    )
        mMenuItemManager = menuItemManager

        Me.Init()
    End Sub

    ''' <summary>
    ''' Each index from 0 to 2 picks one built-in operation and its Ctrl+letter key; only non-Unset
    ''' results are added.
    ''' </summary>
    Private Sub Init()
        With mAppOperationItemList
            For i As Integer = 0 To 2
                Dim operationType As COperationItem.EOperationType
                Dim shortcutKey As CShortcutKey
                Select Case i
                    Case 0
                        operationType = COperationItem.EOperationType.ApplicationNewFile
                        shortcutKey = New CShortcutKey(Keys.N, False, True, False, False)
                    Case 1
                        operationType = COperationItem.EOperationType.ApplicationOpenFile
                        shortcutKey = New CShortcutKey(Keys.O, False, True, False, False)
                    Case 2
                        operationType = COperationItem.EOperationType.ApplicationSaveFile
                        shortcutKey = New CShortcutKey(Keys.S, False, True, False, False)
                    Case Else
                        operationType = COperationItem.EOperationType.Unset
                        shortcutKey = New CShortcutKey()
                End Select

                If operationType <> COperationItem.EOperationType.Unset Then
                    Dim operationItem As New COperationItem("", False, operationType)
                    operationItem.ShortcutKey = shortcutKey
                    .Add(operationItem)
                End If
            Next i
        End With
    End Sub
#End Region


#Region "ショートカットキーの操作"
    ''' <summary>
    ''' The key list is rebuilt here so ShortcutKeyList matches the new operations; the list given
    ''' is kept by reference.
    ''' </summary>
    Public Sub SetOperationItemList(ByVal operationItemList As List(Of COperationItem))
        mUserOperationItemList = operationItemList
        mShortcutKeyList = GetShortcutKeyList(operationItemList)
    End Sub

    ''' <summary>
    ''' Collects the distinct keys of used operations, built-in ones first. Keys with no key code
    ''' are skipped, and a key whose full Keys value is already present (CShortcutKey.Equals serves
    ''' as the Find predicate) is not added again; e.g. a user item also on Ctrl+S adds nothing.
    ''' Clones are stored, so later edits to an item's key leave this list unchanged.
    ''' </summary>
    Private Function GetShortcutKeyList(ByVal operationItemList As List(Of COperationItem)) As List(Of CShortcutKey)
        Dim shortcutKeyList As New List(Of CShortcutKey)
        For i As Integer = 0 To 1
            Dim _operationItemList As List(Of COperationItem)
            Select Case i
                Case 0
                    _operationItemList = mAppOperationItemList
                Case 1
                    _operationItemList = mUserOperationItemList
                Case Else
                    _operationItemList = Nothing
            End Select
            If _operationItemList IsNot Nothing Then
                For Each operationItem As COperationItem In _operationItemList
                    With operationItem
                        If .Use = False Then
                            Continue For
                        End If

                        Dim shortcutKey As CShortcutKey = .ShortcutKey
                        If shortcutKey.KeyCode > 0 AndAlso _
                            shortcutKeyList.Find(AddressOf shortcutKey.Equals) Is Nothing Then

                            shortcutKeyList.Add(shortcutKey.Clone())
                        End If
                    End With
                Next operationItem
            End If
        Next i
        Return shortcutKeyList
    End Function


    ''' <summary>
    ''' Raises ActionOperation for every used item whose key equals the given one, not just the
    ''' first, so a key bound in both lists fires both; returns True if any matched.
    ''' </summary>
    Public Function ActionShortcutKey(ByVal shortcutKey As CShortcutKey) As Boolean
        Dim ret As Boolean = False

        For i As Integer = 0 To 1
            Dim _operationItemList As List(Of COperationItem)
            Select Case i
                Case 0
                    _operationItemList = mAppOperationItemList
                Case 1
                    _operationItemList = mUserOperationItemList
                Case Else
                    _operationItemList = Nothing
            End Select
            If _operationItemList IsNot Nothing Then
                For Each operationItem As COperationItem In _operationItemList
                    With operationItem
                        If .Use = False Then
                            Continue For
                        End If

                        If .ShortcutKey.Equals(shortcutKey) = True Then
                            OnActionOperation(New OperationEventArgs(operationItem))
                            ret = True
                        End If
                    End With
                Next operationItem
            End If
        Next i

        Return ret
    End Function
#End Region

End Class


''' <summary>
''' Cancelable event data carrying a numeric ID.
''' </summary>
Public Class HotKeyEventArgs
    Inherits System.ComponentModel.CancelEventArgs

    Private mID As Integer
    Public ReadOnly Property ID() As Integer
        Get
            Return mID
        End Get
    End Property

    Public Sub New(ByVal id As Integer)
        mID = id
    End Sub
End Class


''' <summary>
''' Event data for ActionOperation, holding the matched operation item.
''' </summary>
Public Class OperationEventArgs
    Inherits System.EventArgs

    Private mOperationItem As COperationItem
    Public ReadOnly Property OperationItem() As COperationItem
        Get
            Return mOperationItem
        End Get
    End Property

    Public Sub New(ByVal operationItem As COperationItem)
        mOperationItem = operationItem
    End Sub
End Class


''' <summary>
''' Event data holding a shortcut key.
''' </summary>
Public Class ShortcutKeyEventArgs
    Inherits System.EventArgs

    Private mShortcutKey As CShortcutKey
    Public ReadOnly Property ShortcutKey() As CShortcutKey
        Get
            Return mShortcutKey
        End Get
    End Property

    Public Sub New(ByVal shortcutKey As CShortcutKey)
        mShortcutKey = shortcutKey
    End Sub
End Class
