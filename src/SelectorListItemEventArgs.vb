' Event data holding the selector list item whose menu entry was clicked; it is set once in the
' constructor and read through SelectorListItem.
Option Strict On

''' <summary>セレクタリスト項目に関連するイベントデータを提供します。</summary>
Public Class SelectorListItemEventArgs
    Inherits EventArgs

    ''' <summary>セレクタリスト項目を取得します。</summary>
    Private mSelectorListItem As CSelectorListItem
    Public ReadOnly Property SelectorListItem() As CSelectorListItem
        Get
            Return Me.mSelectorListItem
        End Get
    End Property

    ''' <summary>
    ''' インスタンスを初期化します。
    ''' </summary>
    ''' <param name="selectorListItem">セレクタリスト項目。</param>
    Public Sub New(ByVal selectorListItem As CSelectorListItem)
        Me.mSelectorListItem = selectorListItem
    End Sub

End Class
