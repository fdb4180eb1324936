''' <summary>
''' Puts the main form into an editing state for as long as this object lives. The constructor
''' switches the menu items into edit mode and unregisters the hot keys. Dispose reverses both,
''' re-registers the hot keys only when their manager is enabled, and refocuses the form if it is
''' still alive. Both managers are captured once at construction. Wrapping the edit in a Using block
''' restores the state even when an exception is thrown.
''' </summary>
Public Class CEditMode
    Implements IDisposable

    Private mMainForm As frmMain
    Private mMenuItemManager As CMenuItemManager
    Private mHotKeyManager As CHotKeyManager

    Public Sub New(ByVal mainForm As frmMain)
        mMainForm = mainForm
        mMenuItemManager = mainForm.MenuItemManager
        mHotKeyManager = mainForm.HotKeyManager
        BeginEditMode()
    End Sub

    Private Sub BeginEditMode()
        If mMenuItemManager IsNot Nothing Then
            mMenuItemManager.ChangeEditModeFlag(True)
        End If
        If mHotKeyManager IsNot Nothing Then
            mHotKeyManager.UnRegisterHotKeys()
        End If
    End Sub

    Private Sub EndEditMode()
        If mMenuItemManager IsNot Nothing Then
            mMenuItemManager.ChangeEditModeFlag(False)
        End If
        If mHotKeyManager IsNot Nothing Then
            ' Entry unregisters the hot keys unconditionally, but they are restored only if the
            ' manager is currently enabled.
            If mHotKeyManager.Enabled Then
                mHotKeyManager.RegisterHotKeys()
            End If
        End If
        If mMainForm IsNot Nothing Then
            If Not mMainForm.IsDisposed Then
                mMainForm.Focus()
            End If
        End If
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call restores the state. Clearing the references means that later calls
        ' do nothing and that the form is no longer held.
        If Not Me.disposedValue Then
            EndEditMode()
            mMenuItemManager = Nothing
            mHotKeyManager = Nothing
            mMainForm = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        ' There is no finalizer-specific cleanup, so this only keeps the standard pattern intact.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
