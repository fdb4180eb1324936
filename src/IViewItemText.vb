''' <summary>
''' Holds text display settings for a view item: alignment, word wrapping, text color, font name,
''' and a font size range bounded by a minimum and a maximum.
''' </summary>
Public Interface IViewItemText
#Region "プロパティ"
    Property Alignment() As ContentAlignment
    Property WordBreak() As Boolean

    ''' <summary>文字色</summary>
    Property ForeColor() As Color

    ''' <summary>フォント名</summary>
    Property FontName() As String
    ''' <summary>最小フォントサイズ</summary>
    Property FontSizeMin() As Single
    ''' <summary>最大フォントサイズ</summary>
    Property FontSizeMax() As Single
#End Region
End Interface
