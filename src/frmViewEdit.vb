''' <summary>
''' A dialog for editing a CView that is passed in at construction. Changes are written back into
''' that same object, which the View property returns. The base form runs the cycle: InitControls
''' prepares the type combo, the item list's folder and the name lock, and DataView copies the
''' view's fields into the controls. DataCheck then validates the input, and DataSave copies the
''' controls back. The chosen view type decides which panel is visible and, on save, whether the
''' item list or the HTML path is kept. The full HTML path lives in the text box's Tag, while its
''' Text shows the relative form.
''' </summary>
Public Class frmViewEdit
    Inherits frmBase

    Private mView As CView
    Private mVidList As List(Of String)
    Private mFontNameList As List(Of String)
    Private mDefaultFolderPath As String
    Private mNameLocked As Boolean

    ''' <summary>設定したView</summary>
    Public ReadOnly Property View() As CView
        Get
            Return Me.mView
        End Get
    End Property


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="view">設定するView</param>
    ''' <param name="vidList">ID一覧</param>
    ''' <param name="fontNameList">フォント名一覧（要素1つ以上）</param>
    ''' <param name="defaultFolderPath">デフォルトの画像格納フォルダパス</param>
    ''' <param name="nameLocked">View名変更をロックする</param>
    Public Sub New(ByVal view As CView, _
                   ByVal vidList As List(Of String), _
                   ByVal fontNameList As List(Of String), _
                   ByVal defaultFolderPath As String, _
                   ByVal nameLocked As Boolean)
        MyBase.New()

        '初期化
        Me.InitializeComponent()
        Me.mView = view
        Me.mVidList = vidList
        Me.mFontNameList = fontNameList
        Me.mDefaultFolderPath = defaultFolderPath
        Me.mNameLocked = nameLocked

    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        'コンボボックスの初期化
        Common.InitComboBox(Me.cboViewType, GetType(CView.EViewType), False)
        Me.lstViewItem.DefaultFolderPath = Me.mDefaultFolderPath
        ' When the name is locked, both the use checkbox and the name box are disabled, so
        ' DataSave writes back the values DataView loaded.
        Me.chkUse.Enabled = Not Me.mNameLocked
        Me.txtName.Enabled = Not Me.mNameLocked

    End Sub

    Protected Overrides Sub DataView()
        MyBase.DataView()
        With Me.mView
            '表示データをセット
            Me.chkUse.Checked = .Use
            Me.txtName.Text = .Name
            Common.SetNumericUpDownValue(Me.numSizeW, .Size.Width)
            Common.SetNumericUpDownValue(Me.numSizeH, .Size.Height)
            Me.cbTransColor.Color = .TransparentColor
            Me.cbBackColor.Color = .BackColor
            ' Setting the combo here can raise SelectedIndexChanged, which sets the panel
            ' visibility for the loaded type.
            Common.SetComboBoxValue(Me.cboViewType, .ViewType.ToString)
            SetHtmlFilePath(Me.txtHtmlFilePath, .HtmlFilePath)
        End With
        Me.lstViewItem.SetViewItemList(Me.mView.ViewItemList, Me.mVidList, Me.mFontNameList)
    End Sub

    Protected Overrides Function DataCheck() As String
        Dim msg As String = ""
        If msg.Length = 0 Then
            '未入力チェック
            msg = Common.CheckRequiredControl(Me.txtName, Me.lblName.Text)
        End If
        ' The name is required; a non-empty message returns before the base checks run.
        If msg.Length > 0 Then Return msg

        Return MyBase.DataCheck()
    End Function

    Protected Overrides Sub DataSave()
        MyBase.DataSave()

        'データを取得
        Dim vt As CView.EViewType = CView.GetViewType(Me.cboViewType.Text, CView.EViewType.ViewItem)
        With Me.mView
            .Use = Me.chkUse.Checked
            ' The name is trimmed, matching txtName_TextChanged, which treats a whitespace-only
            ' name as empty.
            .Name = Me.txtName.Text.Trim
            ' Convert.ToInt32 on a Decimal rounds to the nearest even integer, so a spinner value
            ' of 10.5 gives 10.
            .Size = New Size(Convert.ToInt32(Me.numSizeW.Value), _
                            Convert.ToInt32(Me.numSizeH.Value))
            .TransparentColor = Me.cbTransColor.Color
            .BackColor = Me.cbBackColor.Color
            .ViewType = vt
        End With
        ' Only one kind of content survives. ViewItem keeps the edited item list and clears the
        ' path. HTML empties the list and keeps the full path from Tag. Any other type clears
        ' both.
        Select Case vt
            Case CView.EViewType.ViewItem
                Me.mView.SetViewItemList(Me.lstViewItem.GetViewItemList)
                Me.mView.HtmlFilePath = ""
            Case CView.EViewType.HTML
                Me.mView.SetViewItemList(New List(Of CViewItem))
                Me.mView.HtmlFilePath = GetHtmlFilePath(Me.txtHtmlFilePath)
            Case Else
                Me.mView.SetViewItemList(New List(Of CViewItem))
                Me.mView.HtmlFilePath = ""
        End Select

    End Sub

    Private Sub btnTransColorClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransColorClear.Click
        Me.cbTransColor.ClearColor()

    End Sub

    Private Sub numSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSizeW.ValueChanged, numSizeH.ValueChanged
        ' Keeps the item list's default item size in step with the view size. It fires for either
        ' spinner, including when DataView sets them.
        Me.lstViewItem.DefaultItemSize = New Size(Convert.ToInt32(Me.numSizeW.Value), _
                                            Convert.ToInt32(Me.numSizeH.Value))
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim ctrl As Control = CType(sender, Control)
        Dim isOk As Boolean = ctrl.Text.Trim.Length > 0
        ' A blank or whitespace-only name gets the configured alert background, the same condition
        ' that the required check in DataCheck enforces.
        ctrl.BackColor = CType(IIf(isOk, SystemColors.Window, App.Config.Others.AlertBackColor), Color)
    End Sub


    Private Sub cboViewType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboViewType.SelectedIndexChanged
        ' This is the same conversion DataSave uses, so the visible panel matches what will be
        ' saved. Any type other than ViewItem or HTML hides both panels.
        Dim vt As CView.EViewType = CView.GetViewType(Me.cboViewType.Text, CView.EViewType.ViewItem)
        Me.pnlViewItem.Visible = (vt = CView.EViewType.ViewItem)
        Me.pnlHtml.Visible = (vt = CView.EViewType.HTML)

    End Sub

    Private Sub btnHtmlFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHtmlFilePath.Click
        Dim filePath As String = GetHtmlFilePath(Me.txtHtmlFilePath)
        ' With no path chosen yet, the dialog is seeded with a file name inside the default
        ' folder.
        If filePath.Length = 0 Then filePath = String.Format("{0}\dummy.html", Me.mDefaultFolderPath)

        filePath = Common.GetOpenHtmlFilePath(Me, filePath)
        ' An empty result leaves the current path unchanged.
        If filePath.Length = 0 Then Exit Sub

        SetHtmlFilePath(Me.txtHtmlFilePath, filePath)
    End Sub

    Private Sub SetHtmlFilePath(ByVal txt As TextBox, ByVal filePath As String)
        ' Tag holds the full path because Text only shows the relative form; GetHtmlFilePath reads
        ' Tag back.
        txt.Tag = filePath
        txt.Text = Common.GetRelPath(filePath)
    End Sub

    Private Function GetHtmlFilePath(ByVal txt As TextBox) As String
        Dim filePath As String = ""
        ' A Tag that was never set yields an empty string.
        If txt.Tag IsNot Nothing Then
            filePath = txt.Tag.ToString
        End If
        Return filePath
    End Function


End Class
