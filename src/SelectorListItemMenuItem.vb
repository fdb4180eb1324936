' Tools menu entry for editing one selector list item: its text is the item's name plus an edit
' suffix, and a click raises MenuItemClick with that item for CMenuItemManager to relay.
Option Strict On

''' <summary>
''' セレクタリスト項目を編集するためのメニューです。
''' </summary>
Public Class SelectorListItemMenuItem
    Inherits ToolStripMenuItem

    ''' <summary>メニューをクリックした時に呼び出されます。</summary>
    Public Event MenuItemClick( _
        ByVal sender As Object, _
        ByVal e As SelectorListItemEventArgs)

    Protected Overridable Sub OnMenuItemClick(ByVal e As SelectorListItemEventArgs)
        RaiseEvent MenuItemClick(Me, e)
    End Sub

    ''' <summary>メインフォーム</summary>
    Private mMainForm As frmMain
    ''' <summary>セレクタリスト項目を取得します。</summary>
    Private mSelectorListItem As CSelectorListItem
    Public ReadOnly Property SelectorListItem() As CSelectorListItem
        Get
            Return Me.mSelectorListItem
        End Get
    End Property

    ''' <summary>
    ''' 新しいインスタンスを生成します。
    ''' </summary>
    ''' <param name="mainForm">メインフォーム</param>
    ''' <param name="selectorListItem">メニューからアクセスするセレクタリスト項目を指定します。</param>
    Public Sub New(ByVal mainForm As frmMain, ByVal selectorListItem As CSelectorListItem)
        ' The name has & doubled so it shows literally instead of as a mnemonic, then "の編集..." is
        ' appended; for example "A&B" gives "A&&Bの編集...".
        MyBase.New(selectorListItem.Name.Replace("&", "&&") & "の編集...")

        '各プロパティを初期化する
        Me.mMainForm = mainForm
        Me.mSelectorListItem = selectorListItem

    End Sub

    ''' <summary>Click イベントが発生した時に呼び出されます。</summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnClick(e As EventArgs)

        MyBase.OnClick(e)
        ' Raised after the base click handling, with new event data for the stored item.
        Me.OnMenuItemClick(New SelectorListItemEventArgs(Me.mSelectorListItem))

    End Sub

End Class
