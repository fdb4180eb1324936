' Lets the user pick a color that is shown as the background of lblColor, whose caption mirrors
' the text of an attached Label. Color changes made through the property, ClearColor, the dialog
' or a relayout all go through SetLabelColor, which picks a readable text color and then calls
' SetLabelText. A color with zero alpha means the box is unused: the text turns gray and the
' caption becomes a fixed placeholder.
Imports System.Windows.Forms

Public Class ColorBoxControl

    ''' <summary>
    ''' WithEvents lets mLabel_TextChanged follow whichever Label is currently assigned.
    ''' </summary>
    Private WithEvents mLabel As Label

    Public Property Label() As Label
        Get
            Return mLabel
        End Get
        Set(ByVal value As Label)
            mLabel = value
            ' Refreshes the caption at once so it matches the newly attached label.
            SetLabelText()
        End Set
    End Property

    Public Property Color() As Drawing.Color
        Get
            Return lblColor.BackColor
        End Get
        Set(ByVal value As Drawing.Color)
            SetLabelColor(value)
        End Set
    End Property


    Protected Overrides Sub OnLayout(ByVal e As System.Windows.Forms.LayoutEventArgs)
        MyBase.OnLayout(e)
        ' Reapplies the stored color so the text color and caption are recomputed after each
        ' layout.
        SetLabelColor(lblColor.BackColor)
    End Sub

    Public Sub ClearColor()
        SetLabelColor(Drawing.Color.Transparent)
    End Sub

    Private Sub SetLabelColor(ByVal backColor As Drawing.Color)
        Dim foreColor As Drawing.Color
        If backColor.A > 0 Then
            Dim s As Integer = CInt(backColor.R) + CInt(backColor.G) + CInt(backColor.B)
            ' Bright backgrounds get black text. For example, (200,200,0) sums to 400 and gets
            ' black, while (100,100,100) sums to 300 and gets white.
            If s >= 384 Then
                foreColor = Drawing.Color.Black
            Else
                foreColor = Drawing.Color.White
            End If
        Else
            foreColor = Drawing.SystemColors.GrayText
        End If
        lblColor.BackColor = backColor
        lblColor.ForeColor = foreColor
        SetLabelText()
    End Sub

    Private Sub SetLabelText()
        Dim s0 As String
        ' A missing or disposed label falls back to a placeholder caption.
        If mLabel IsNot Nothing AndAlso Not mLabel.IsDisposed Then
            s0 = mLabel.Text
        Else
            s0 = "Label未設定"
        End If
        Dim s1 As String
        If lblColor.BackColor.A > 0 Then
            s1 = s0
        Else
            s1 = "(未使用)"
        End If
        lblColor.Text = s1
    End Sub

    Private Sub mLabel_TextChanged( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles mLabel.TextChanged
        SetLabelText()
    End Sub

    Private Sub btnColor_Click( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnColor.Click, lblColor.Click
        Using cd As New ColorDialog
            With cd
                .Color = lblColor.BackColor
                If .ShowDialog(Me) = DialogResult.OK Then
                    Dim c As Drawing.Color = .Color
                    ' Forces full opacity so a color picked by the user is never treated as
                    ' unused.
                    If c.A = 0 Then
                        c = Drawing.Color.FromArgb(c.R, c.G, c.B)
                    End If
                    SetLabelColor(c)
                End If
            End With
        End Using
    End Sub

End Class
