''' <summary>
''' Keeps the numeric control num in step with a CSelectorNumberItem and reports its number as
''' formatted text through ISelectorItemControl. SetSelectorItem must run first, because it sets
''' num's range and starting value and the cached text in mValue that Value returns. ChangeValue
''' either parses text or adds a step, then writes the result through SetNumericUpDownValue. num's
''' TextChanged handler reformats the number and raises ValueChanged only when the cached text
''' changes. When num is resized, this control's height is refitted to it.
''' </summary>
Public Class SelectorNumber
    Implements ISelectorItemControl

    Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Implements ISelectorItemControl.ValueChanged
    Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
        RaiseEvent ValueChanged(Me, e)
    End Sub

    Private mSelector As CSelector
    Private mSelectorItem As CSelectorNumberItem
    ''' <summary>
    ''' Value returns "" until SetSelectorItem or a text change fills this in.
    ''' </summary>
    Private mValue As String = ""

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
    ''' <summary>
    ''' Both references are still Nothing before SetSelectorItem runs.
    ''' </summary>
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

    Public Sub SetSelectorItem(ByVal selector As CSelector, ByVal selectorItem As CSelectorNumberItem)
        mSelector = selector
        mSelectorItem = selectorItem

        With mSelectorItem
            Try
                ' If InitialValue lies outside Min and Max, setting Value throws and mValue keeps
                ' its previous text.
                num.Minimum = .Min
                num.Maximum = .Max
                num.Value = .InitialValue
                mValue = .InitialValue.ToString(.Format)
            Catch ex As Exception
                ' 不正な値の場合
            End Try
        End With
    End Sub

    Public Sub ActionFocus() Implements ISelectorItemControl.ActionFocus
        num.Focus()
    End Sub
    Public Sub ChangeValue(ByVal value As String) Implements ISelectorItemControl.ChangeValue
        ' Any exception is swallowed, for example the one that arises when SetSelectorItem has not
        ' run and mSelectorItem is Nothing, so num keeps its current value.
        Try
            ' String から Integer への変換
            Dim n As Integer
            ' An empty or non-numeric text falls back to InitialValue.
            If value.Length = 0 Then
                n = mSelectorItem.InitialValue
            ElseIf Int32.TryParse(value, n) = False Then
                n = mSelectorItem.InitialValue
            End If
            ' Skipped when unchanged, so no needless TextChanged or ValueChanged follows.
            If num.Value <> n Then
                SetNumericUpDownValue(num, n)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ChangeValue(ByVal number As Integer) Implements ISelectorItemControl.ChangeValue
        Try
            ' 加算
            Dim n As Integer = CType(num.Value, Integer) + number
            ' With number 0, n equals the current value and nothing is written, while a value of 5
            ' with number 3 writes 8.
            If num.Value <> n Then
                SetNumericUpDownValue(num, n)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ActionAutoHeight()
        ' The 4 extra pixels match the 2-pixel top and bottom Padding.
        Dim hh As Integer = num.Height + 4
        If Me.Height <> hh Then
            Me.Height = hh
        End If
    End Sub
    ''' <summary>
    ''' Runs whenever num's own height changes, so this control grows or shrinks with it.
    ''' </summary>
    Private Sub num_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles num.SizeChanged
        ActionAutoHeight()
    End Sub

    Private Sub num_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles num.TextChanged
        ' If formatting fails, the previous text is kept. ValueChanged is raised only when the
        ' formatted text actually differs.
        Dim svalue = mValue
        Try
            ' With a format such as "0.00", 5 becomes "5.00", so only a change in this formatted
            ' text decides whether ValueChanged fires.
            svalue = num.Value.ToString(mSelectorItem.Format)
        Catch ex As Exception
        End Try
        If mValue <> svalue Then
            mValue = svalue
            OnValueChanged(New System.EventArgs)
        End If
    End Sub
End Class
