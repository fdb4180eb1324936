' Draws one text string scaled to fit the item's content area, on top of the base item's drawing.
' UpdateValue resolves the stored Text against a SelectorTable through Common.GetValue and caches
' the result. Draw renders only that cached value, so UpdateValue must run before Draw for new
' text to show. DrawText chooses a font size by measuring from FontSizeMax down toward
' FontSizeMin, then turns the ContentAlignment into a StringFormat.
Imports System.Drawing

Public Class CViewTextItem
    Inherits CViewItem

    Implements IViewItemText

    ''' <summary>
    ''' Source text passed to Common.GetValue with the selector table; it is never drawn directly,
    ''' only its resolved result in mTextValue is.
    ''' </summary>
    Private mText As String = ""
    Private mAlignment As ContentAlignment = ContentAlignment.MiddleCenter
    Private mWordBreak As Boolean = False
    Private mFontName As String = Common.DEFAULT_FONT_NAME
    ''' <summary>
    ''' Bounds in points for the automatic sizing in DrawText, which steps down from the maximum by
    ''' 1 point at a time.
    ''' </summary>
    Private mFontSizeMin As Single = 9.0F
    Private mFontSizeMax As Single = 32.0F
    Private mForeColor As Color = Color.White

    ''' <summary>
    ''' Text resolved by the last UpdateValue call and the only text Draw renders; it stays empty
    ''' until UpdateValue has run.
    ''' </summary>
    Private mTextValue As String = ""

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal name As String, ByVal location As Point, ByVal size As Size, ByVal text As String)
        MyBase.New(name, location, size)
        mText = text
    End Sub

    Public Overrides ReadOnly Property ItemType() As EViewItemType
        Get
            Return EViewItemType.Text
        End Get
    End Property

#Region "Property"
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
        End Set
    End Property

    Public Property Alignment() As ContentAlignment Implements IViewItemText.Alignment
        Get
            Return mAlignment
        End Get
        Set(ByVal Value As ContentAlignment)
            mAlignment = Value
        End Set
    End Property

    Public Property WordBreak() As Boolean Implements IViewItemText.WordBreak
        Get
            Return mWordBreak
        End Get
        Set(ByVal Value As Boolean)
            mWordBreak = Value
        End Set
    End Property

    Public Property ForeColor() As Color Implements IViewItemText.ForeColor
        Get
            Return mForeColor
        End Get
        Set(ByVal Value As Color)
            mForeColor = Value
        End Set
    End Property

    Public Property FontName() As String Implements IViewItemText.FontName
        Get
            Return mFontName
        End Get
        Set(ByVal Value As String)
            mFontName = Value
        End Set
    End Property

    Public Property FontSizeMin() As Single Implements IViewItemText.FontSizeMin
        Get
            Return mFontSizeMin
        End Get
        Set(ByVal Value As Single)
            mFontSizeMin = Value
        End Set
    End Property

    Public Property FontSizeMax() As Single Implements IViewItemText.FontSizeMax
        Get
            Return mFontSizeMax
        End Get
        Set(ByVal Value As Single)
            mFontSizeMax = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Returns True when the base reports a change or the resolved text differs from the cached
    ''' one; resolving the same text again leaves only the base result.
    ''' </summary>
    Public Overrides Function UpdateValue(ByVal selectorTable As SelectorTable) As Boolean
        Dim ret As Boolean = MyBase.UpdateValue(selectorTable)

        Dim text As String = Common.GetValue(selectorTable, mText)
        If mTextValue <> text Then
            mTextValue = text
            ret = True
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Always False here; a change of text is reported only through UpdateValue's return value.
    ''' </summary>
    Public Overrides Function CheckUpdate() As Boolean
        Return False
    End Function

    Public Overrides Sub Draw(ByVal g As Graphics)
        MyBase.Draw(g)

        DrawText(g, mTextValue)
    End Sub

    Private Sub DrawText(ByVal g As Graphics, ByVal text As String)
        ' 描画領域に無理なくおさまるフォントサイズを自動計算
        Dim fontSize As Single = mFontSizeMax
        With ContentsSize
            ' Measures the text with no width limit and without the StringFormat built below,
            ' stepping down until it fits ContentsSize. If nothing fits, the loop stops at the
            ' smallest whole step not below the minimum: with max 32 and min 9 it ends at 9, with
            ' min 9.5 at 10. If min exceeds max, only the max size is tried.
            Do
                Using font As New Drawing.Font(mFontName, fontSize)
                    Dim ss As SizeF = g.MeasureString(text, font)
                    If ss.Width <= .Width AndAlso ss.Height <= .Height Then
                        Exit Do
                    End If
                End Using

                If fontSize - 1 < mFontSizeMin Then Exit Do
                fontSize -= 1
            Loop
        End With

        Using sf As New Drawing.StringFormat
            '文字の配置
            Select Case Alignment
                ' The ContentAlignment column picks the horizontal alignment and its row picks
                ' LineAlignment in the next Select; any other value falls back to Near for both.
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    sf.Alignment = Drawing.StringAlignment.Near
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    sf.Alignment = Drawing.StringAlignment.Center
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    sf.Alignment = Drawing.StringAlignment.Far
                Case Else
                    sf.Alignment = Drawing.StringAlignment.Near
            End Select
            Select Case Alignment
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    sf.LineAlignment = Drawing.StringAlignment.Near
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    sf.LineAlignment = Drawing.StringAlignment.Center
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    sf.LineAlignment = Drawing.StringAlignment.Far
                Case Else
                    sf.LineAlignment = Drawing.StringAlignment.Near
            End Select

            '文字列を折り返さない
            If Me.WordBreak = False Then
                ' Without NoWrap, DrawString wraps at the width of ContentsRect, although the size
                ' above was chosen from an unwrapped measurement.
                sf.FormatFlags = StringFormatFlags.NoWrap
            End If

            '文字列を描画する
            Using font As New Font(mFontName, fontSize)
                Using sb As New SolidBrush(ForeColor)
                    ' Drawn with a new font at the chosen size, since every measuring font was
                    ' disposed inside the loop.
                    g.DrawString(text, font, sb, ContentsRect, sf)
                End Using
            End Using
        End Using
    End Sub

    Public Overloads Overrides Function Clone() As CViewItem
        ' mTextValue is not copied, so the clone draws empty text until its own UpdateValue call.
        Dim item As New CViewTextItem

        With item
            .Use = Me.Use
            .Name = Me.Name
            .Location = Me.Location
            .Size = Me.Size
            .Padding = Me.Padding
            .UseCondition = UseCondition
            .Condition1 = Me.Condition1
            .Condition2 = Me.Condition2
            .ConditionType = Me.ConditionType
            .BorderColor = Me.BorderColor
            .BackColor = Me.BackColor
            .IntervalSec = Me.IntervalSec

            .Text = Me.Text
            .Alignment = Me.Alignment
            .WordBreak = Me.WordBreak
            .FontName = Me.FontName
            .FontSizeMin = Me.FontSizeMin
            .FontSizeMax = Me.FontSizeMax
            .ForeColor = Me.ForeColor
        End With

        Return item
    End Function
End Class
