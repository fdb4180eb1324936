' Hidden menu entry standing for one shortcut key combination; when it is clicked or its key
' combination fires it, it raises ShortcutKeyPress with the CShortcutKey, which CMenuItemManager
' passes to its shortcut key manager.
Option Strict On

''' <summary>
''' ショートカットキーを表す項目メニューです。
''' </summary>
Public Class ShortcutKeyMenuItem
    Inherits ToolStripMenuItem

    ''' <summary>ショートカットキーを押す時に呼び出されます。</summary>
    Public Event ShortcutKeyPress( _
        ByVal sender As Object, _
        ByVal e As ShortcutKeyEventArgs)

    Protected Overridable Sub OnShortcutKeyPress(ByVal e As ShortcutKeyEventArgs)
        RaiseEvent ShortcutKeyPress(Me, e)
    End Sub

    ''' <summary>表すキーの組み合わせを取得します。</summary>
    Private mShortcutKey As CShortcutKey
    Public ReadOnly Property ShortcutKey() As CShortcutKey
        Get
            Return Me.mShortcutKey
        End Get
    End Property

    ''' <summary>
    ''' 新しいインスタンスを生成します。
    ''' </summary>
    ''' <param name="shortcutKey">表すキーの組み合わせ</param>
    Public Sub New(ByVal shortcutKey As CShortcutKey)

        '表示キーの組み合わせをメニューに反映させる
        MyBase.New(shortcutKey.ToString())
        ' Kept invisible so it never shows in the drop-down; it exists only to carry the key
        ' binding.
        Me.Visible = False
        ' Windows Forms rejects some key combinations by throwing; the empty catch then leaves the
        ' entry without a binding instead of failing construction.
        Try
            Me.ShortcutKeys = shortcutKey.Key
        Catch ex As Exception
        End Try

        '各プロパティを設定する
        mShortcutKey = shortcutKey

    End Sub

    ''' <summary>Click イベントが発生した時に呼び出されます。</summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnClick(e As EventArgs)

        MyBase.OnClick(e)
        Me.OnShortcutKeyPress(New ShortcutKeyEventArgs(mShortcutKey))

    End Sub


End Class
