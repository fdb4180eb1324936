''' <summary>
''' Collects the distinct hot keys of a list of operation items and registers them on the main
''' form's window. When that form reports a press, it raises ActionOperation for every item bound to
''' the pressed key. SetOperationItemList rebuilds the key list and re-registers when Enabled is
''' set. Enabled, RegisterHotKeys and UnRegisterHotKeys switch the system bindings on and off. The
''' IDs given to the system are list positions counted from 1, and ActionHotKey maps an ID back
''' through the key list to the items.
''' </summary>
Public Class CHotKeyManager
    ' WndProc でメッセージ毎に処理を分岐するのは効率が悪いと判断して
    ' HotKeyEntries は再び削除しました

    Public Event ActionOperation As ActionOperationEventHandler
    Public Delegate Sub ActionOperationEventHandler(ByVal sender As Object, ByVal e As OperationEventArgs)
    Protected Overridable Sub OnActionOperation(ByVal e As OperationEventArgs)
        RaiseEvent ActionOperation(Me, e)
    End Sub

    Private WithEvents mMainForm As frmMain
    Private mOperationItemList As New List(Of COperationItem)
    Private mHotKeyList As New List(Of CHotKey)
    Private mEnabled As Boolean = False
    Private mIsRegistered As Boolean = False

    Public Property Enabled() As Boolean
        Get
            Return mEnabled
        End Get
        Set(ByVal value As Boolean)
            ' Registration changes only when the value really changes, so setting the same value
            ' twice does not re-register.
            If (mEnabled = value) Then Exit Property
            mEnabled = value
            If (mEnabled = True) Then
                Me.RegisterHotKeys()
            Else
                Me.UnRegisterHotKeys()
            End If
        End Set
    End Property
    Public ReadOnly Property IsRegistered() As Boolean
        Get
            Return mIsRegistered
        End Get
    End Property

    Public Sub New(ByVal mainForm As frmMain, ByVal enabled As Boolean)
        Me.mMainForm = mainForm
        ' The flag is stored without registering anything. Registration first happens in
        ' SetOperationItemList, in RegisterHotKeys, or when Enabled later changes to True.
        mEnabled = enabled
    End Sub

    Public Sub SetOperationItemList(ByVal operationItemList As List(Of COperationItem))
        ' 登録を解除し
        mOperationItemList = operationItemList
        ' This must run before mHotKeyList is replaced, because each old key releases its binding
        ' with the handle and ID stored in that old object. Replacing the list first would leave
        ' the old bindings with the system.
        Me.UnRegisterHotKeys()
        ' ホットキーの一覧を更新し、再登録する
        mHotKeyList = Me.GetHotKeyList(operationItemList)
        If (mEnabled = True) Then
            Me.RegisterHotKeys()
        End If
    End Sub

    Public Sub RegisterHotKeys()
        ' A repeated call releases everything and then numbers the keys again from 1.
        If (mIsRegistered) Then Me.UnRegisterHotKeys()

        Dim windowHandle As IntPtr = mMainForm.Handle
        ' IDs follow list order and advance even when a registration fails, so the key at index n
        ' always gets ID n + 1.
        Dim id As Integer = 1

        For Each hotKey As CHotKey In mHotKeyList
            Try
                ' A system without RegisterHotKey (user32) is passed over like a failed registration.
                hotKey.Register(windowHandle, id, False)
            Catch ex As Exception
            End Try

            id += 1
        Next

        ' This is set even when some or all keys failed to register. Each key's own state stays in
        ' CHotKey.IsRegistered.
        mIsRegistered = True
    End Sub
    Public Sub UnRegisterHotKeys()
        If (mIsRegistered = False) Then Exit Sub

        For Each hotKey As CHotKey In mHotKeyList
            ' Errors are swallowed for each key, so one failed release does not stop the rest, and
            ' the manager flag is cleared regardless.
            Try
                hotKey.Unregister()
            Catch ex As Exception
            End Try
        Next

        mIsRegistered = False
    End Sub

    Private Function GetHotKeyList(ByVal operationItemList As List(Of COperationItem)) As List(Of CHotKey)
        Dim hotKeyList As New List(Of CHotKey)
        For Each operationItem As COperationItem In operationItemList
            Dim hotKey As CHotKey = operationItem.HotKey

            ' Leaves out items whose key has no positive KeyCode and keys already in the list by
            ' Equals. For example, two items both on Ctrl+F1 yield one entry, which then triggers
            ' both items in ActionHotKey.
            If ((hotKey.KeyCode > 0) AndAlso (hotKeyList.Find( _
                Function(k As CHotKey) hotKey.Equals(k) _
                 ) Is Nothing)) Then
                ' A clone is stored, so registration state lives in the manager's copies and not
                ' in the items' own CHotKey objects.
                hotKeyList.Add(hotKey.Clone())
            End If
        Next
        Return hotKeyList
    End Function

    Public Function ActionHotKey(ByVal id As Integer) As Boolean
        ' 指定された [ID] に一致するホットキーを実行する
        ' (HotKey は同一オブジェクトを共有します)
        Dim wasAction As Boolean = False

        For Each hotKey As CHotKey In mHotKeyList
            If (hotKey.ID = id) Then
                ' Every item whose HotKey equals the matched key raises its own event, in list
                ' order. The result is True if at least one event was raised.
                For Each operationItem As COperationItem In mOperationItemList
                    If (operationItem.HotKey.Equals(hotKey)) Then
                        OnActionOperation(New OperationEventArgs(operationItem))
                        wasAction = True
                    End If
                Next
            End If
        Next

        Return wasAction
    End Function


    ''' <summary>
    ''' e.Cancel is True only when some operation was raised for the pressed ID.
    ''' </summary>
    Private Sub mMainForm_HotKeyPress(ByVal sender As Object, ByVal e As HotKeyEventArgs) Handles mMainForm.HotKeyPress
        ' ホットキー押下
        e.Cancel = Me.ActionHotKey(e.ID)
    End Sub
End Class
