' Menu entry tied to one COperationItem: it takes its text, visibility and shown shortcut from
' that item, and a click raises ActionOperation carrying the item, which CMenuItemManager relays
' further.
Option Strict On

''' <summary>操作項目を操作するメニューです。</summary>
Public Class OperationMenuItem
    Inherits ToolStripMenuItem

    ''' <summary>操作を実行する時に呼び出されます。</summary>
    Public Event ActionOperation( _
        ByVal sender As Object, _
        ByVal e As OperationEventArgs)

    Protected Overridable Sub OnActionOperation(ByVal e As OperationEventArgs)
        RaiseEvent ActionOperation(Me, e)
    End Sub

    ''' <summary>操作する操作項目を取得します。</summary>
    Private mOperationItem As COperationItem
    Public ReadOnly Property OperationItem() As COperationItem
        Get
            Return Me.mOperationItem
        End Get
    End Property

    ''' <summary>
    ''' 新しいインスタンスを生成します。
    ''' </summary>
    ''' <param name="operationItem">The operation item.</param>
    Public Sub New(ByVal operationItem As COperationItem)
        ' Ampersands are doubled because ToolStrip text treats a single & as a mnemonic marker, so
        ' "A&B" becomes "A&&B" and shows as A&B. The shortcut is only displayed as text; no key
        ' binding is set here.
        MyBase.New(operationItem.Name.Replace("&", "&&"))

        ' メニューを表示するか否かの設定をする
        Me.Visible = operationItem.MenuItemVisible

        'ショートカットキーを表示する
        Me.ShortcutKeyDisplayString = operationItem.ShortcutKey.ToString()

        '各プロパティを初期化する
        mOperationItem = operationItem

    End Sub

    ''' <summary>Click イベントが発生した時に呼び出されます。</summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnClick(e As EventArgs)

        ' Base click handling runs first, then the operation is raised with new event data for the
        ' stored item.
        MyBase.OnClick(e)

        ' 処理を行う
        Me.OnActionOperation(New OperationEventArgs(Me.mOperationItem))

    End Sub

End Class
