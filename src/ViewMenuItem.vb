' Checkable View-menu entry that owns a frmView window for one CView and keeps the check mark and
' the window's visibility in step both ways: a check change shows or hides the form, and the
' form's VisibleChanged sets the check. The form is created in the constructor and rebuilt on
' demand after it has been closed and disposed. Whether it starts visible comes from the saved
' form settings for the view's name.
Option Strict On

''' <summary>セレクタテーブルを表すビューを表示するためのメニューです。</summary>
Public Class ViewMenuItem
    Inherits ToolStripMenuItem

    ''' <summary>メインフォームを取得します。</summary>
    Private mMainForm As frmMain
    ''' <summary>セレクタテーブルを指定します。</summary>
    Private mSelectorTable As SelectorTable

    ''' <summary>表す CView を取得します。</summary>
    Private mView As CView
    ''' <summary>表すビュー名を取得します。</summary>
    Public ReadOnly Property ViewName() As String
        Get
            Return Me.mView.Name
        End Get
    End Property
    ''' <summary>ビューを取得します。</summary>
    Public ReadOnly Property View() As CView
        Get
            Return Me.mView
        End Get
    End Property

    ''' <summary>表示するビューフォームを取得します。</summary>
    Private WithEvents mViewForm As frmView
    Public ReadOnly Property ViewForm() As frmView
        Get
            Return Me.mViewForm
        End Get
    End Property

    ''' <summary>
    ''' 新しいインスタンスを生成します。
    ''' </summary>
    ''' <param name="mainForm">メインフォームを指定します。</param>
    ''' <param name="selectorTable">セレクタテーブルを指定します。</param>
    ''' <param name="view">表すビューを指定します。</param>
    Public Sub New(ByVal mainForm As frmMain, ByVal selectorTable As SelectorTable, ByVal view As CView)
        MyBase.New(view.Name.Replace("&", "&&"))

        ' 各プロパティを初期化する
        mMainForm = mainForm
        mSelectorTable = selectorTable
        mViewForm = New frmView(mMainForm, view, selectorTable)
        mView = view

        '起動直後に表示するフォームを表示する
        With Me
            .CheckOnClick = True
        End With
        ' With no saved entry for this view, or one saved as visible, the form is shown at once,
        ' and its VisibleChanged then checks the entry.
        Dim cViewForm As CFormSettings.CViewForm = modMain.App.FormSettings.ViewForm(view.Name)
        If cViewForm Is Nothing OrElse cViewForm.Visible = True Then
            ChangeFormVisible(True)
        End If

    End Sub

    ''' <summary>フォームを閉じる、もしくは閉じる準備をします。</summary>
    Public Sub CloseForm()
        ' Does nothing for a form already disposed; the field keeps the closed form, and
        ' ChangeFormVisible replaces it on the next show.
        If (Me.mViewForm IsNot Nothing AndAlso Not Me.mViewForm.IsDisposed) Then
            Me.mViewForm.Close()
        End If
    End Sub

    ''' <summary>表すビューフォームの表示・非表示を変更します。</summary>
    ''' <param name="visible">表示する場合に True を指定します。</param>
    Private Sub ChangeFormVisible(ByVal visible As Boolean)

        If visible Then
            'フォームが閉じられている場合は、作り直す
            If Me.mViewForm IsNot Nothing AndAlso Me.mViewForm.IsDisposed Then Me.mViewForm = Nothing
            If Me.mViewForm Is Nothing Then
                Me.mViewForm = New frmView(mMainForm, mView, mSelectorTable)
            End If

            'フォームを表示する
            Me.mViewForm.Show()
            If Me.mViewForm.TopMost Then mMainForm.Focus()
        Else
            'フォームを隠す
            If Me.mViewForm Is Nothing Then Exit Sub
            If Not Me.mViewForm.Visible Then Exit Sub
            Me.mViewForm.Hide()
            mMainForm.Focus()
        End If

    End Sub

    ''' <summary>CheckedChanged イベントが発生した時に呼び出されます。</summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnCheckedChanged(e As EventArgs)

        MyBase.OnCheckedChanged(e)

        'チェックに合わせて Form の状態を変更する
        Me.ChangeFormVisible(MyBase.Checked)

    End Sub

    Private Sub mViewForm_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mViewForm.VisibleChanged

        'フォームの状態とメニューチェックを合わせる
        Dim selected As Boolean = Me.mViewForm.Visible
        ' Checked is written only when it differs; together with the early exits in
        ' ChangeFormVisible this stops the check and the visibility from setting each other back
        ' and forth.
        If MyBase.Checked <> selected Then MyBase.Checked = selected

    End Sub

End Class
