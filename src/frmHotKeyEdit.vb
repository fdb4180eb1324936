''' <summary>
''' Dialog for editing one hot key. The constructor stores a CHotKey, and DataView copies its
''' modifier flags and key code into the check boxes and the key combo box. DataCheck builds a
''' candidate CHotKey from the controls and test-registers it against this form's window handle, so
''' a combination that fails to register returns an error message. DataSave replaces the stored hot
''' key with one built from the controls, and the HotKey property then returns it.
''' </summary>
Public Class frmHotKeyEdit
    Inherits frmBase

    Public Sub New(ByVal hotKey As CHotKey)
        InitializeComponent()
        ' DataSave assigns a new object to mHotKey and never changes this one, so the instance
        ' passed in keeps its values.
        mHotKey = hotKey
    End Sub

#Region "プロパティ"

    '------------------------------------------------------------
    'ホットキープロパティ
    '------------------------------------------------------------
    Public ReadOnly Property HotKey() As CHotKey
        Get
            Return mHotKey
        End Get
    End Property

#End Region

#Region "メンバー変数"
    '------------------------------------------------------------
    'メンバー変数
    '------------------------------------------------------------
    Private mHotKey As CHotKey
#End Region

#Region "フォームイベント"
    '------------------------------------------------------------
    'フォームイベント
    '------------------------------------------------------------
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Puts the key combo box in focus so the key can be picked right away when the dialog
        ' appears.
        cboKey.Focus()
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
#End Region

#Region "オーバーライド"
    
    '------------------------------------------------------------
    '基底クラスオーバーライド
    '------------------------------------------------------------
    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        ' The list filled here must have at least one item, because reset and the fallback in
        ' SetComboBoxItem both set SelectedIndex to 0.
        CShortcutKey.InitComboBoxItems(cboKey)
    End Sub

    '------------------------------------------------------------
    '入力内容からホットキーを作成する
    '------------------------------------------------------------
    Private Function CreateHotKey() As CHotKey
        ' The key code comes from the combo box text. DataCheck treats a code of zero or less as
        ' no key and skips its registration test for it.
        Dim key As Integer = CShortcutKey.GetKey(cboKey.Text)

        Dim win As Boolean = chkWin.Checked
        Dim ctrl As Boolean = chkCtrl.Checked
        Dim shift As Boolean = chkShift.Checked
        Dim alt As Boolean = chkAlt.Checked

        Return New CHotKey(key, win, ctrl, shift, alt)
    End Function

    '------------------------------------------------------------
    'コンボボックスにキーコードと同じキーを持つ項目があれば選択状態にする
    '------------------------------------------------------------
    Private Sub SetComboBoxItem(ByVal keyCode As Integer)
        ' Items are matched by display name, not by code. The first item whose text equals the
        ' name is selected.
        Dim keyName As String = CShortcutKey.GetKeyName(keyCode)

        With cboKey
            Dim itemCount As Integer = .Items.Count

            For index As Integer = 0 To itemCount - 1 Step 1
                If CType(.Items(index), String) = keyName Then
                    .SelectedIndex = index
                    Return
                End If
            Next

            ' With no matching name, the first item is selected, which is the same state that
            ' reset leaves.
            .SelectedIndex = 0
        End With
    End Sub

    '------------------------------------------------------------
    '基底クラスオーバーライド
    '------------------------------------------------------------
    Protected Overrides Sub DataView()
        MyBase.DataView()

        With mHotKey
            chkWin.Checked = .WinKey
            chkCtrl.Checked = .CtrlKey
            chkShift.Checked = .ShiftKey
            chkAlt.Checked = .AltKey
            CShortcutKey.SetComboBoxItem(cboKey, .KeyCode)
        End With
    End Sub

    '------------------------------------------------------------
    '基底クラスオーバーライド
    '------------------------------------------------------------
    Protected Overrides Function DataCheck() As String
        '登録できなかったら例外が発生するのでトライして登録を試す
        Dim hotKey As CHotKey = CreateHotKey()
        ' With no key chosen there is nothing to test, so only the base class check runs.
        If hotKey.KeyCode > 0 Then
            Try
                ' Register throws when the combination cannot be taken. Unregistering straight
                ' away means the test leaves no hot key held by this form.
                hotKey.Register(Handle, 0, True)
                hotKey.Unregister()
            Catch ex As Exception
                ' The exception text becomes the validation message, and the base check is not
                ' reached.
                Return ex.Message
            End Try
        End If

        Return MyBase.DataCheck()
    End Function

    '------------------------------------------------------------
    '基底クラスオーバーライド
    '------------------------------------------------------------
    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        ' The values are taken from the controls again here rather than from the object built in
        ' DataCheck.
        mHotKey = CreateHotKey()
    End Sub
#End Region

#Region "各コントロールイベント"

    '------------------------------------------------------------
    'リセットボタンクリック時
    '------------------------------------------------------------
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        chkWin.Checked = False
        chkCtrl.Checked = False
        chkShift.Checked = False
        chkAlt.Checked = False
        ' Clears all modifiers and returns the combo box to its first item.
        cboKey.SelectedIndex = 0
    End Sub

#End Region


End Class
