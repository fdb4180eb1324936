' A key combination held as one Keys value, whose low 16 bits are the key code and whose high bits
' are Shift, Ctrl, Alt and an extra Win flag, plus conversions between key codes and the display
' names a combo box shows. GetKey and GetKeyName are inverses for those names, including digits
' and Enter, and SetComboBoxItem selects by name. ToString builds "Win+Ctrl+Shift+Alt+Key" text.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports System.Text

Public Class CShortcutKey

    ''' <summary>
    ''' Win flag, the next bit above Shift, Control and Alt, so it combines with them without
    ''' touching the key code.
    ''' </summary>
    Private Const KEYS_WINDOWS As Keys = CType(&H80000, Keys)


    ''' <summary>
    ''' Digits are special-cased because Enum.Parse reads "0" as the number 0 (Keys.None) rather
    ''' than D0; other names such as "F5" or "Enter" go through Enum.Parse, and unknown names give
    ''' Keys.None.
    ''' </summary>
    Public Shared Function GetKey(ByVal keyName As String) As Keys
        Try
            Select Case keyName
                Case ""
                    Return Keys.None
                Case "0" : Return Keys.D0
                Case "1" : Return Keys.D1
                Case "2" : Return Keys.D2
                Case "3" : Return Keys.D3
                Case "4" : Return Keys.D4
                Case "5" : Return Keys.D5
                Case "6" : Return Keys.D6
                Case "7" : Return Keys.D7
                Case "8" : Return Keys.D8
                Case "9" : Return Keys.D9
            End Select

            Return CType([Enum].Parse(GetType(Keys), keyName), Keys)
        Catch ex As Exception
        End Try
        Return Keys.None
    End Function

    ''' <summary>
    ''' Inverse of GetKey: D0 to D9 become "0" to "9", None becomes an empty string, and Return,
    ''' which shares its value with Enter, is forced to "Enter"; e.g. 53 (D5) gives "5".
    ''' </summary>
    Public Shared Function GetKeyName(ByVal keyCode As Integer) As String
        Try
            Dim key As Keys = CType(keyCode, Keys)
            Select Case key
                Case Keys.None
                    Return ""
                Case Keys.D0 To Keys.D9
                    Return (CInt(key) - CInt(Keys.D0)).ToString()
                Case Keys.Return
                    Return "Enter"
            End Select
            Return key.ToString()
        Catch ex As Exception
        End Try
        Return ""
    End Function


    ''' <summary>
    ''' Adds a blank entry first, then F1 to F24 (112 to 135), digits, letters A to Z, keypad 0 to
    ''' 9, Tab, Enter, Pause, Space, PageUp through Down arrow (33 to 40), Insert and Delete.
    ''' </summary>
    Public Shared Sub InitComboBoxItems(ByVal cbo As ComboBox)
        With cbo
            .Items.Clear()
            .Items.Add(GetKeyName(0))

            For i As Integer = 112 To 135
                .Items.Add(GetKeyName(i))
            Next i

            For i As Integer = 48 To 57
                .Items.Add(GetKeyName(i))
            Next i
            For i As Integer = 65 To 90
                .Items.Add(GetKeyName(i))
            Next i

            For i As Integer = 96 To 105
                .Items.Add(GetKeyName(i))
            Next i
            .Items.Add(GetKeyName(Keys.Tab))
            .Items.Add(GetKeyName(Keys.Enter))
            .Items.Add(GetKeyName(Keys.Pause))
            .Items.Add(GetKeyName(Keys.Space))

            For i As Integer = 33 To 40
                .Items.Add(GetKeyName(i))
            Next i

            .Items.Add(GetKeyName(Keys.Insert))
            .Items.Add(GetKeyName(Keys.Delete))

            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Matches by display name, so the box must hold the strings from InitComboBoxItems; an
    ''' unlisted code selects the blank entry at index 0.
    ''' </summary>
    Public Shared Sub SetComboBoxItem(ByVal cbo As ComboBox, ByVal keyCode As Integer)
        Dim keyName As String = GetKeyName(keyCode)
        With cbo
            Dim n As Integer = .Items.Count
            For i As Integer = 0 To n - 1
                If DirectCast(.Items(i), String) = keyName Then
                    .SelectedIndex = i
                    Exit Sub
                End If
            Next i
            .SelectedIndex = 0
        End With
    End Sub


    Private mKey As Keys
    Public Property Key() As Keys
        Get
            Return mKey
        End Get
        Set(ByVal value As Keys)
            mKey = value
        End Set
    End Property

    Public ReadOnly Property KeyCode() As Integer
        Get
            ' Strips modifier bits; e.g. Ctrl+S (Keys.S Or Keys.Control) gives 83.
            Return CInt(mKey) And &HFFFF
        End Get
    End Property

    Public ReadOnly Property WinKey() As Boolean
        Get
            Return (mKey And KEYS_WINDOWS) = KEYS_WINDOWS
        End Get
    End Property

    Public ReadOnly Property CtrlKey() As Boolean
        Get
            Return (mKey And Keys.Control) = Keys.Control
        End Get
    End Property

    Public ReadOnly Property ShiftKey() As Boolean
        Get
            Return (mKey And Keys.Shift) = Keys.Shift
        End Get
    End Property

    Public ReadOnly Property AltKey() As Boolean
        Get
            Return (mKey And Keys.Alt) = Keys.Alt
        End Get
    End Property


    Public Sub New()
        Me.SetKey(Keys.None)
    End Sub

    Public Sub New(ByVal key As Keys)
        Me.SetKey(key)
    End Sub

    Public Sub New( _
        ByVal keyCode As Integer, _
        ByVal winKey As Boolean, _
        ByVal ctrlKey As Boolean, _
        ByVal shiftKey As Boolean, _
        ByVal altKey As Boolean)

        Me.SetKey(keyCode, winKey, ctrlKey, shiftKey, altKey)
    End Sub


    ''' <summary>
    ''' ORs the flags onto the key code; e.g. code 78 with ctrlKey gives Keys.N Or Keys.Control.
    ''' </summary>
    Public Sub SetKey( _
        ByVal keyCode As Integer, _
        ByVal winKey As Boolean, _
        ByVal ctrlKey As Boolean, _
        ByVal shiftKey As Boolean, _
        ByVal altKey As Boolean)

        Dim _keys As Keys
        Try
            _keys = CType(keyCode, Keys)
        Catch ex As Exception
            _keys = Keys.None
        End Try

        If winKey = True Then
            _keys = _keys Or KEYS_WINDOWS
        End If
        If ctrlKey = True Then
            _keys = _keys Or Keys.Control
        End If
        If shiftKey = True Then
            _keys = _keys Or Keys.Shift
        End If
        If altKey = True Then
            _keys = _keys Or Keys.Alt
        End If

        Me.SetKey(_keys)
    End Sub

    Public Sub SetKey(ByVal key As Keys)
        mKey = key
    End Sub


    ''' <summary>
    ''' Equal when the full Keys values, modifiers included, match; other objects fall back to
    ''' reference equality.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If TypeOf obj Is CShortcutKey Then
            Dim other As CShortcutKey = CType(obj, CShortcutKey)
            Return mKey = other.Key
        End If
        Return MyBase.Equals(obj)
    End Function


    Public Overloads Function Clone() As CShortcutKey
        Return New CShortcutKey(Me.Key)
    End Function


    ''' <summary>
    ''' Empty when no key code is set, even if modifier bits are; e.g. Ctrl+Shift+S gives
    ''' "Ctrl+Shift+S".
    ''' </summary>
    Public Overrides Function ToString() As String
        If Me.KeyCode > 0 Then
            Dim text As New StringBuilder()
            If Me.WinKey = True Then
                text.Append("Win+")
            End If
            If Me.CtrlKey = True Then
                text.Append("Ctrl+")
            End If
            If Me.ShiftKey = True Then
                text.Append("Shift+")
            End If
            If Me.AltKey = True Then
                text.Append("Alt+")
            End If
            Try
                text.Append(GetKeyName(Me.KeyCode))
            Catch ex As Exception
                text.Append("?")
            End Try

            Return text.ToString()
        End If

        Return ""
    End Function
End Class
