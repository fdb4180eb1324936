' Displays one view in a borderless-style window, either as a bitmap the view draws or as an HTML
' page in the embedded browser, and keeps it in step with variable values held by a selector
' table. Value changes arrive through the table's events and pass through ValueChanged, which caps
' repeats per vid between timer ticks. From there they either go to a page script or trigger a
' redraw of the bitmap. The timer polls the view for its own updates and clears those repeat
' counts. The form can be dragged unless locked, kept on top except in edit mode, saved as an
' image, or edited through a dialog whose result goes back to the main form's event data.
Imports System.Runtime.InteropServices

Public Class frmView

#Region "cWebBrowserFunction"
    ''' <summary>
    ''' COM visibility lets the browser accept an instance as ObjectForScripting, so page script can
    ''' read and change variables through GetValue and ChangeValue.
    ''' </summary>
    <ComVisible(True)> _
    Public Class CWebBrowserFunction
        Private mSelectorTable As SelectorTable

        Public Function GetValue(ByVal vid As String) As String
            Return mSelectorTable.GetValue(vid)
        End Function

        Public Sub ChangeValue(ByVal vid As String, ByVal value As String)
            mSelectorTable.ChangeValue(vid, value)
        End Sub

        Public Sub New(ByVal selectorTable As SelectorTable)
            mSelectorTable = selectorTable
        End Sub
    End Class
#End Region

    ''' <summary>
    ''' Page script must define a function with this name; it receives the vid and the new value as
    ''' two string arguments.
    ''' </summary>
    Private Const VALUE_RECEIVED_FUNCTION_NAME As String = "ValueReceived"
    Private mMainForm As frmMain
    Private WithEvents mView As CView
    Private WithEvents mSelectorTable As SelectorTable
    Private mLocationLocked As Boolean = False
    Private mTopMostFlag As Boolean = False
    Private mEditModeFlag As Boolean = False
    Private mHtmlFilePath As String = ""
    Private mSaveFilePath As String = ""
    ''' <summary>
    ''' Counts value changes per vid since the last timer tick, so a feedback loop between variables
    ''' is cut off at the configured limit.
    ''' </summary>
    Private mVidChangeCountDictionary As New Generic.Dictionary(Of String, Integer)
    ''' <summary>
    ''' Cursor position in client coordinates at the last button press, used as the drag anchor.
    ''' </summary>
    Private mMousePoint As Point

    Public ReadOnly Property View() As CView
        Get
            Return mView
        End Get
    End Property

    Public ReadOnly Property SelectorTable() As SelectorTable
        Get
            Return mSelectorTable
        End Get
    End Property

    Public Property LocationLocked() As Boolean
        Get
            Return mLocationLocked
        End Get
        Set(ByVal value As Boolean)
            mLocationLocked = value
        End Set
    End Property

    Public Property TopMostFlag() As Boolean
        Get
            Return mTopMostFlag
        End Get
        Set(ByVal value As Boolean)
            mTopMostFlag = value
            ' The window is on top only while the flag is set and edit mode is off. For example,
            ' with TopMostFlag True and EditModeFlag True, TopMost is False until edit mode is
            ' turned off.
            Me.TopMost = (mTopMostFlag AndAlso Not mEditModeFlag)
        End Set
    End Property

    Public Property EditModeFlag() As Boolean
        Get
            Return mEditModeFlag
        End Get
        Set(ByVal value As Boolean)
            mEditModeFlag = value
            Me.TopMost = (mTopMostFlag AndAlso Not mEditModeFlag)
        End Set
    End Property

    Public Sub New(ByVal mainForm As frmMain, ByVal view As CView, ByVal selectorTable As SelectorTable)
        InitializeComponent()
        mMainForm = mainForm

        mView = view
        mSelectorTable = selectorTable
        ' The fields are assigned before this call because GetSaveFilePath reads mView and
        ' mSelectorTable rather than its arguments.
        mSaveFilePath = GetSaveFilePath(mView, mSelectorTable)
        ' MouseDown is wired here for both the form and the browser, while MouseMove and MouseUp
        ' use Handles clauses.
        AddHandler Me.MouseDown, AddressOf Control_MouseDown
        AddHandler wb.MouseDown, AddressOf Control_MouseDown
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Restores the stored form settings keyed by the view name before the controls reflect
        ' them.
        App.FormSettings.SetViewFormSettings(Me, mView.Name)
        InitControls()
        ' A single ampersand would be read as a menu mnemonic, so it is doubled to show literally.
        miName.Text = mView.Name.Replace("&", "&&")
        UpdateControls()
        ' The timer starts only after the controls are set up, because each tick reads mView.
        timCheckUpdate.Enabled = True
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The timer is stopped before mView is cleared below, so a late tick cannot use a cleared
        ' view.
        Me.timCheckUpdate.Enabled = False
        RemoveHandlerWebBrowser()
        ' Runs before mView is set to Nothing because it needs the view name.
        App.FormSettings.GetViewFormSettings(Me, mView.Name)
        mView = Nothing
        mSelectorTable = Nothing
    End Sub

    Private Sub InitControls()
        miLocationLock.Checked = LocationLocked
        miTopMost.Checked = TopMostFlag
        AddHandlerWebBrowser()
        Me.Text = mView.Name
    End Sub

    Private Sub UpdateControls()
        Dim isWb As Boolean = (mView.ViewType = CView.EViewType.HTML)

        wb.Visible = isWb
        If isWb Then
            ' A new scripting object is bound on every update so that, after SetView, page script
            ' reaches the current table.
            wb.ObjectForScripting = New CWebBrowserFunction(mSelectorTable)
            ' The page is navigated only when the path changed, so ordinary updates do not reload
            ' it; miRefresh forces a reload.
            If mHtmlFilePath <> mView.HtmlFilePath Then
                mHtmlFilePath = mView.HtmlFilePath
                wb.Navigate(mHtmlFilePath)
            End If
        End If

        miSaveImage.Visible = Not isWb
        miRefresh.Visible = isWb

        ' The form is sized first, then values are pulled from the table, and then the bitmap is
        ' drawn with those values.
        Size = mView.Size
        mView.UpdateValue(mSelectorTable)
        Draw()
    End Sub

    Private Sub AddHandlerWebBrowser()
    End Sub

    Private Sub RemoveHandlerWebBrowser()
    End Sub

    Public Sub SetView(ByVal view As CView, ByVal selectorTable As SelectorTable)
        mView = view
        mSelectorTable = selectorTable
        mSaveFilePath = GetSaveFilePath(mView, mSelectorTable)

        UpdateControls()
    End Sub

    Private Function GetSaveFilePath(ByVal view As CView, ByVal selectorTable As SelectorTable) As String
        Dim saveFilePath As String

        Try
            ' Any exception here, such as missing event data, falls back to image.png in the
            ' application folder.
            Dim folderPath As String = mSelectorTable.EventData.FolderPath
            saveFilePath = GetFullPath(GetSafeFileName(mView.Name) & ".png", folderPath)
        Catch ex As Exception
            saveFilePath = My.Application.Info.DirectoryPath & "\image.png"
        End Try

        Return saveFilePath
    End Function

    Private Sub Draw()
        ' Calls from other threads are marshalled to the UI thread, and the direct call returns
        ' afterwards.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Draw))
            Return
        End If

        SyncLock Me
            ' An alpha of 0 means no transparency colour is used, so the key is reset.
            If mView.TransparentColor.A > 0 Then
                Me.TransparencyKey = mView.TransparentColor
            Else
                Me.TransparencyKey = Nothing
            End If
            Dim bitmap As Bitmap = MakeBitmap()
            Dim oldImage As Image = Me.BackgroundImage

            ' An unused back colour (alpha 0) resets the form to its default, as a form takes no
            ' transparent back colour.
            Me.BackColor = If(mView.BackColor.A > 0, mView.BackColor, Nothing)
            Me.BackgroundImage = bitmap

            ' The old image is disposed only after the new one is assigned, so the form never
            ' holds a disposed background.
            If Not oldImage Is Nothing Then oldImage.Dispose()
        End SyncLock
    End Sub

    ''' <summary>
    ''' The bitmap is sized to the view, and the caller owns it and must dispose it.
    ''' </summary>
    Private Function MakeBitmap() As Bitmap
        Dim w As Integer = mView.Size.Width
        Dim h As Integer = mView.Size.Height
        Dim bitmap As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(bitmap)
            mView.Draw(g)
        End Using
        Return bitmap
    End Function

    Private Sub SaveImageFile()
        Dim filePath As String = GetSaveImageFilePath(Me, mSaveFilePath)
        ' An empty path means the user cancelled the save dialog.
        If filePath.Length = 0 Then Return

        Dim ext As String
        Try
            ' The extension is lower-cased so ".PNG" matches. Any unlisted extension, including
            ' ".jpeg", is saved as PNG.
            ext = IO.Path.GetExtension(filePath).ToLower()
            Using bmp As Bitmap = MakeBitmap()
                Dim transColor As Color = mView.TransparentColor

                ' Pixels of the transparent colour get alpha 0 in the saved image, like the
                ' on-screen transparency key.
                If (transColor.A > 0) Then
                    bmp.MakeTransparent(mView.TransparentColor)
                End If

                Select Case ext
                    Case ".gif"
                        bmp.Save(filePath, Imaging.ImageFormat.Gif)
                    Case ".bmp"
                        bmp.Save(filePath, Imaging.ImageFormat.Bmp)
                    Case ".jpg"
                        bmp.Save(filePath, Imaging.ImageFormat.Jpeg)
                    Case Else
                        bmp.Save(filePath, Imaging.ImageFormat.Png)
                End Select
            End Using

            ' The path is remembered only after a successful save and becomes the default next
            ' time.
            mSaveFilePath = filePath
        Catch ex As Exception
            ' On failure, the file name is logged as an error and the exception message is shown
            ' to the user.
            App.AddLog(String.Format("ファイルの保存に失敗しました ""{0}""", IO.Path.GetFileName(filePath)), CLog.ELogType.Error)
            MessageBox.Show(Me, ex.Message, "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub timCheckUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timCheckUpdate.Tick
        ' A redraw happens only when the view reports a change. The counts are then cleared
        ' whether or not a redraw happened.
        If mView.CheckUpdate() Then Draw()
        ' タイマ間隔程度の時間で、同じ変数の変更が無数に発生することがあるため
        ' 変化リストをリセットする
        mVidChangeCountDictionary.Clear()
    End Sub

    Private Sub mView_Updated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mView.Updated
        mView.UpdateValue(mSelectorTable)
        Draw()
    End Sub

    Private Sub mView_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mView.SizeChanged
        Me.Size = mView.Size
        Draw()
    End Sub

    Private Sub mSelectorTable_SelectorItemValueChanged(ByVal sender As Object, ByVal e As SelectorControlEventArgs) Handles mSelectorTable.SelectorItemValueChanged
        ValueChanged(e.SelectorItemControl.Vid, e.SelectorItemControl.Value)
    End Sub

    Private Sub mSelectorTable_VariableValueChanged(ByVal sender As Object, ByVal e As VariableEventArgs) Handles mSelectorTable.VariableValueChanged
        ValueChanged(e.Vid, e.Value)
    End Sub

    Private Sub ValueChanged(ByVal vid As String, ByVal value As String)
        ' Example: with ViewLoopLimit 3, the first three changes of a vid since the last tick
        ' pass, with counts 1, 2 and 3. The fourth sees a count of 3 and is dropped.
        If (mVidChangeCountDictionary.ContainsKey(vid) = True) Then
            If (mVidChangeCountDictionary(vid) >= App.Config.Safety.ViewLoopLimit) Then
                Return
            End If
            mVidChangeCountDictionary(vid) += 1
        Else
            mVidChangeCountDictionary.Add(vid, 1)
        End If

        Select Case mView.ViewType
            Case CView.EViewType.HTML
                Try
                    ' Exceptions from the script call are caught and ignored.
                    wb.Document.InvokeScript(VALUE_RECEIVED_FUNCTION_NAME, New String() {vid, value})
                Catch ex As Exception
                End Try
            Case Else
                ' A bitmap view is redrawn only when UpdateValue reports that a value changed.
                If mView.UpdateValue(mSelectorTable) Then
                    Draw()
                End If
        End Select
    End Sub

    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        mMousePoint = New Point(e.X, e.Y)
    End Sub

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove, wb.MouseMove
        If mLocationLocked Then Return

        ' Each move shifts the form by the cursor's offset from the anchor, which puts the anchor
        ' back under the cursor. Example: pressed at (10,10) and moved to (15,12), the form moves
        ' 5 right and 2 down.
        If (e.Button And Windows.Forms.MouseButtons.Left) = MouseButtons.Left Then
            Dim intDiffX As Integer = e.X - mMousePoint.X
            Dim intDiffY As Integer = e.Y - mMousePoint.Y
            Me.Left += intDiffX
            Me.Top += intDiffY
        End If
    End Sub

    Private Sub Control_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp, wb.MouseUp

    End Sub

    Private Sub miTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTopMost.Click
        TopMostFlag = miTopMost.Checked
    End Sub

    Private Sub miLocationLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLocationLock.Click
        ' The field is set directly, with the same effect as the LocationLocked property.
        mLocationLocked = miLocationLock.Checked
    End Sub

    Private Sub miSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSaveImage.Click
        SaveImageFile()
    End Sub

    Private Sub miRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRefresh.Click
        ' The current page is reloaded even when its path has not changed.
        wb.Navigate(mHtmlFilePath)
    End Sub

    Private Sub miSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSettings.Click
        If mMainForm Is Nothing Then Return

        Dim eventData As CEventData = mMainForm.EventData
        Dim allVidList As List(Of String) = GetAllVidList(eventData)
        Dim fontNameList As List(Of String) = App.FormSettings.FontNameList

        ' The dialog edits a clone, so cancelling leaves mView untouched.
        Using dlg As frmViewEdit = New frmViewEdit(mView.Clone(), allVidList, fontNameList, eventData.FolderPath, True)
            Dim r As DialogResult = dlg.ShowDialog(Me)

            If r = DialogResult.OK Then
                ' The main form reapplies its view list only when the event data reports that the
                ' view was replaced.
                If eventData.ChangeView(mView, dlg.View) Then
                    mMainForm.ApplyViewList()
                End If
            End If
        End Using
    End Sub

    Private Sub miHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miHide.Click
        ' The form is hidden rather than closed, so FormClosed does not run and the form keeps its
        ' view and table.
        Me.Hide()
    End Sub

End Class
