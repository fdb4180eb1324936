''' <summary>
''' Selectorの編集
''' </summary>
Public Class frmSelectorEdit
    Inherits frmBase

#Region "プロパティ"
    Private mSelector As CSelector
    Public Property Selector() As CSelector
        Get
            Return mSelector
        End Get
        Set(ByVal value As CSelector)
            mSelector = value
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' The given selector is the object that DataView reads from and DataSave writes back into.
    ''' </summary>
    Public Sub New(ByVal selector As CSelector)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mSelector = selector
    End Sub
#End Region

#Region "コントロール初期化"
    Protected Overrides Sub InitControls()
        MyBase.InitControls()
    End Sub
#End Region

#Region "データを表示"
    Protected Overrides Sub DataView()
        MyBase.DataView()

        With mSelector
            chkUse.Checked = .Use
            txtID.Text = .ID
            txtName.Text = .Name
            SetNumericUpDownValue(numWidth, .Width)
            ' Combo index 0 stands for Absolute and any other index for Relative; DataSave uses
            ' the same mapping, so the combo's item order must stay Absolute first.
            cboWidthType.SelectedIndex = IIf(.WidthType = CSelector.EWidthType.Absolute, 0, 1)
            lstSelectorItem.SetSelectorItemList(.SelectorItemList)
        End With
    End Sub
#End Region

#Region "データのチェック"
    ''' <summary>
    ''' Checks run in order and stop at the first non-empty message: ID required, then ID format,
    ''' then name required. The base check is consulted only when all three pass, and an empty
    ''' string means the data is valid.
    ''' </summary>
    Protected Overrides Function DataCheck() As String
        Dim msg As String = ""

        If msg.Length = 0 Then
            msg = CheckRequiredControl(txtID, lblID.Text)
        End If

        If msg.Length = 0 Then
            msg = CheckIDControl(txtID, lblID.Text)
        End If

        If msg.Length = 0 Then
            msg = CheckRequiredControl(txtName, lblName.Text)
        End If

        If msg.Length > 0 Then Return msg

        Return MyBase.DataCheck()
    End Function
#End Region

#Region "データの保存"
    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        With mSelector
            .Use = chkUse.Checked
            ' ID and name are stored trimmed, matching the trimmed-length tests in the TextChanged
            ' handlers.
            .ID = txtID.Text.Trim
            .Name = txtName.Text.Trim
            .Width = numWidth.Value
            .WidthType = IIf(cboWidthType.SelectedIndex = 0, CSelector.EWidthType.Absolute, CSelector.EWidthType.Relative)
            .SelectorItemList = lstSelectorItem.GetSelectorItemList
        End With
    End Sub
#End Region

#Region "IDをキー入力中"
    Private Sub txtID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtID.TextChanged
        Dim ctl As Control = CType(sender, Control)

        ' AndAlso skips CheckID for blank text, which gets the alert color directly. CheckID
        ' receives the untrimmed text. This colouring is only live feedback, and DataCheck still
        ' decides on save.
        Dim chk As Boolean = ctl.Text.Trim.Length > 0 AndAlso CheckID(ctl.Text)
        ctl.BackColor = IIf(chk, SystemColors.Window, App.Config.Others.AlertBackColor)
    End Sub
#End Region

#Region "名前をキー入力中"
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim ctl As Control = CType(sender, Control)

        ' The name only has to be non-blank after trimming.
        Dim chk As Boolean = ctl.Text.Trim.Length > 0
        ctl.BackColor = IIf(chk, SystemColors.Window, App.Config.Others.AlertBackColor)
    End Sub
#End Region

End Class
