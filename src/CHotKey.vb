' Wraps a key combination from the shortcut-key base class so it can be bound to a window as a
' system-wide hot key through the user32 RegisterHotKey and UnregisterHotKey calls. Register turns
' the base's modifier flags into a bit mask, asks the system for the binding, and saves the window
' handle and ID only after the system accepts them. Unregister releases exactly that saved pair.
' IsRegistered guards both calls, so repeating a call in either direction does nothing.
Imports System.Runtime.InteropServices
Imports System.ComponentModel                  ' Win32Exception

Public Class CHotKey
    Inherits CShortcutKey

    ''' <summary>
    ''' Modifier bits for RegisterHotKey are ORed together, so Ctrl+Shift gives 2 Or 4 = 6.
    ''' </summary>
    Private Const MOD_ALT As Integer = 1
    Private Const MOD_CONTROL As Integer = 2
    Private Const MOD_SHIFT As Integer = 4
    Private Const MOD_WINDOWS As Integer = 8

    Private Declare Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifier As Integer, ByVal vk As Integer) As Integer
    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer) As Integer

    Private mWindowHandle As IntPtr
    Private mID As Integer
    Private mIsRegistered As Boolean

    Public ReadOnly Property ID() As Integer
        Get
            Return mID
        End Get
    End Property
    Public ReadOnly Property IsRegistered() As Boolean
        Get
            Return mIsRegistered
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        MyBase.SetKey(Keys.None)
    End Sub
    Public Sub New(ByVal key As Keys)
        MyBase.New()
        MyBase.SetKey(key)
    End Sub
    Public Sub New(ByVal keyCode As Integer, ByVal winKey As Boolean, ByVal ctrlKey As Boolean, ByVal shiftKey As Boolean, ByVal altKey As Boolean)
        ' (winKey = True -> Windows キーを用いる (現時点では無効))
        MyBase.New()
        MyBase.SetKey(keyCode, winKey, ctrlKey, shiftKey, altKey)
    End Sub

    ''' <summary>
    ''' Does nothing when the key is already registered, even if windowHandle or id differ, so call
    ''' Unregister first to rebind.
    ''' </summary>
    Public Sub Register(ByVal windowHandle As IntPtr, ByVal id As Integer, ByVal throwErrorFlag As Boolean)
        ' すでに登録済みならば処理を終了する
        If (mIsRegistered = True) Then Exit Sub

        ' The low 16 bits of a Keys value hold the key code, so Keys.F1 Or Keys.Control (&H20070)
        ' gives &H70.
        Dim keyCode As Integer = (Key And &HFFFF)
        Dim modifiers As Integer = ((Key And &HFFFF0000) >> 16)

        modifiers = 0
        If (MyBase.WinKey) Then modifiers = modifiers Or MOD_WINDOWS
        If (MyBase.CtrlKey) Then modifiers = modifiers Or MOD_CONTROL
        If (MyBase.ShiftKey) Then modifiers = modifiers Or MOD_SHIFT
        If (MyBase.AltKey) Then modifiers = modifiers Or MOD_ALT

        ' A zero return means the system refused the binding. When throwErrorFlag is False, the
        ' method returns with IsRegistered still False and ID unchanged.
        If (RegisterHotKey(windowHandle, id, modifiers, keyCode) = 0) Then
            If (throwErrorFlag) Then
                ' ホットキーの設定に失敗
                Throw New Win32Exception(Marshal.GetLastWin32Error())
            Else
                ' ホットキーの設定に失敗するが、知れっと無視しておく
                Exit Sub
            End If
        End If

        ' WindowHandle と ID を検出キー用として保存する
        mWindowHandle = windowHandle
        mID = id
        mIsRegistered = True
    End Sub
    Public Sub Unregister()
        ' すでに解除済みならば処理を終了する
        If (mIsRegistered = False) Then Exit Sub

        ' On failure the handle, ID and flag are all kept, so Unregister can be called again.
        If (UnregisterHotKey(mWindowHandle, mID) = 0) Then
            ' ホットキーの解除に失敗
            Throw New Win32Exception(Marshal.GetLastWin32Error())
        End If

        ' WindowHandle と ID をクリアする
        mWindowHandle = IntPtr.Zero
        mID = 0
        mIsRegistered = False
    End Sub

    ''' <summary>
    ''' The copy carries only Key, so it starts unregistered with ID 0. Registering or releasing the
    ''' copy never touches the original's binding.
    ''' </summary>
    Public Overloads Function Clone() As CHotKey
        Return New CHotKey(MyBase.Key)
    End Function
End Class
