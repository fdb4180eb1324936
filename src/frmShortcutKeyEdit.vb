''' <summary>
''' Edits a shortcut key: the constructor stores the given CShortcutKey, and DataView copies its
''' Ctrl, Shift and Alt flags and key code into the check boxes and combo box. DataSave replaces the
''' stored key with a new one built from those controls, which the ShortcutKey property returns.
''' InitControls fills the combo box items that DataView selects from.
''' </summary>
Public Class frmShortcutKeyEdit
    Inherits frmBase

    Private mShortcutKey As CShortcutKey

    Public ReadOnly Property ShortcutKey() As CShortcutKey
        Get
            Return mShortcutKey
        End Get
    End Property

    Public Sub New(ByVal shortcutKey As CShortcutKey)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() の呼び出しの後で初期化を追加します。
        mShortcutKey = shortcutKey
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set in Shown because a control can take focus only once the form is visible.
        Me.cboKey.Focus()
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        CShortcutKey.InitComboBoxItems(Me.cboKey)
    End Sub

    Private Function CreateShortcutKey() As CShortcutKey
        Dim key As Integer
        Dim ctrl, shift, alt As Boolean

        key = CShortcutKey.GetKey(Me.cboKey.Text)
        ctrl = chkCtrl.Checked
        shift = chkShift.Checked
        alt = chkAlt.Checked

        ' The second argument is always False, so a key built here never keeps that flag from the
        ' loaded key.
        Return New CShortcutKey(key, False, ctrl, shift, alt)
    End Function

    Protected Overrides Sub DataView()
        MyBase.DataView()

        With Me.mShortcutKey
            Me.chkCtrl.Checked = .CtrlKey
            Me.chkShift.Checked = .ShiftKey
            Me.chkAlt.Checked = .AltKey
            CShortcutKey.SetComboBoxItem(Me.cboKey, .KeyCode)
        End With
    End Sub

    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        ' A new object is assigned, so the instance passed to the constructor is never modified.
        Me.mShortcutKey = CreateShortcutKey()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Me.chkCtrl.Checked = False
        Me.chkShift.Checked = False
        Me.chkAlt.Checked = False
        Me.cboKey.SelectedIndex = 0
    End Sub

End Class
