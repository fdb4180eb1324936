''' <summary>
''' Describes a selector item that holds a string setting value under a selector ID, item ID and
''' VID. Callers change the value through either a string or an integer ChangeValue overload.
''' Implementers raise ValueChanged when the setting changes, and ActionFocus gives the item action
''' focus.
''' </summary>
Public Interface ISelectorItemControl

#Region "イベント"
    ''' <summary>設定値変更時に発生するイベント</summary>
    Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "プロパティ"
    ''' <summary>このアイテムが所属しているコマンドID</summary>
    ReadOnly Property SelectorID() As String

    ''' <summary>このアイテムのID</summary>
    ReadOnly Property ItemID() As String

    ''' <summary>VID</summary>
    ReadOnly Property Vid() As String

    ''' <summary>設定値</summary>
    ReadOnly Property Value() As String
#End Region

#Region "公開メソッド"
    ''' <summary>設定値を変更します。</summary>
    ''' <param name="value">設定値</param>
    Sub ChangeValue(ByVal value As String)

    ''' <summary>設定値を変更します。</summary>
    ''' <param name="number">設定値(数値)</param>
    Sub ChangeValue(ByVal number As Integer)

    ''' <summary>アクションフォーカスを与えます。</summary>
    Sub ActionFocus()
#End Region

End Interface
