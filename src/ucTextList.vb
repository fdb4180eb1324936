' A user control that shows a list of text lines in a one-column grid, lets the user edit a row
' through a dialog, and loads or saves the list as a text file. Loading reads the file's lines
' with the stored encoding, fills the grid through SetTextList and remembers the path. Saving
' collects the trimmed cell values through GetTextList and writes them one per line. The stored
' encoding and the last file path are shared by both directions, and the path is the starting
' point for the file pickers.
Imports System.IO
Imports System.Text

Public Class ucTextList
    Implements ICustomDataGridView
    Public ReadOnly Property DataGridView() As DataGridView Implements ICustomDataGridView.DataGridView
        Get
            Return dg
        End Get
    End Property
    Public ReadOnly Property DataGridViewName() As String Implements ICustomDataGridView.DataGridViewName
        Get
            Return Me.Name
        End Get
    End Property


#Region "プロパティ"
    ''' <summary>
    ''' Both buttons are supplied from outside through the properties below; because the fields are
    ''' WithEvents, the click handlers attach when a button is assigned.
    ''' </summary>
    Private WithEvents mLoadFileButton As Button
    Private WithEvents mSaveFileButton As Button
    Public Property LoadFileButton() As Button
        Get
            Return mLoadFileButton
        End Get
        Set(ByVal Value As Button)
            mLoadFileButton = Value
        End Set
    End Property
    Public Property SaveFileButton() As Button
        Get
            Return mSaveFileButton
        End Get
        Set(ByVal Value As Button)
            mSaveFileButton = Value
        End Set
    End Property
    ''' <summary>
    ''' This is updated only after a load or save completes, so a failed attempt keeps the previous
    ''' path for the next picker.
    ''' </summary>
    Private mFilePath As String = ""
    Private mEncoding As Encoding = Common.GetEncoding("Shift_JIS")
#End Region

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearSelection()
    End Sub

#Region "テキストデータ"
    ''' <summary>
    ''' The grid rows are fully replaced, and the given encoding becomes the one LoadFile and
    ''' SaveFile use from then on.
    ''' </summary>
    Public Sub SetTextList(ByVal textList As List(Of String), ByVal encoding As Encoding)
        mEncoding = encoding
        dg.Rows.Clear()
        For Each text As String In textList
            dg.Rows.Add(New Object() {text})
        Next
        ClearSelection()
    End Sub
    Public Function GetTextList() As List(Of String)
        Dim textList As New List(Of String)
        For Each row As DataGridViewRow In dg.Rows
            ' Concatenating with "" turns a Nothing cell into an empty string before trimming, so
            ' "  abc " becomes "abc" and an empty cell becomes "".
            Dim text As String = (CStr(row.Cells(0).Value) & "").Trim
            textList.Add(text)
        Next
        Return textList
    End Function
#End Region

#Region "dgc DataGridViewController"
    Private Sub dgc_EditButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgc.EditButtonClick
        Dim row As DataGridViewRow = dg.CurrentRow
        If row Is Nothing Then Exit Sub

        ' Committing any in-progress cell edit first means the dialog starts from the text the
        ' user has just typed.
        dg.EndEdit()
        Dim baseValue As String = CStr(row.Cells(0).Value) & ""
        Using dlg As New frmTextEdit(baseValue)
            Dim ret As DialogResult = dlg.ShowDialog(Me)
            If ret = Windows.Forms.DialogResult.OK Then
                row.Cells(0).Value = dlg.Value
                dg.EndEdit()
            End If
        End Using

        dg.Focus()
        ' The flag is set whether the dialog returns OK or not, but not when there is no current
        ' row.
        e.Cancel = True
    End Sub
#End Region

#Region "dg DataGridView"
    Public Sub ClearSelection()
        dg.ClearSelection()
        ' ClearSelection alone leaves a current cell, so it is cleared as well to remove the focus
        ' marker.
        dg.CurrentCell = Nothing
    End Sub
    Private Sub dg_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellDirtyStateChanged
        If dg Is Nothing Then Exit Sub
        If dg.CurrentCell Is Nothing Then Exit Sub
        ' Committing on every dirty change puts typed text into the cell value right away.
        dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
    Private Sub Control_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        ClearSelection()
    End Sub
    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                dgc.PerformAddButtonClick()
                e.SuppressKeyPress = False
            Case Keys.Enter
                dgc.PerformEditButtonClick()
                ' Enter is suppressed so the grid does not move to the next row when the dialog
                ' opens.
                e.SuppressKeyPress = True
            Case Keys.Delete
                dgc.PerformDelButtonClick()
                e.SuppressKeyPress = False
        End Select
    End Sub
    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' Header cells report -1 indices, so double-clicks on them are ignored.
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        dgc.PerformEditButtonClick()
    End Sub
#End Region

#Region "ファイル保存・読込"
    Private Sub mLoadFileButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mLoadFileButton.Click
        Dim txtfilePath As String = Common.GetLoadTextListFilePath(ParentForm, mFilePath)
        ' An empty path from the picker aborts without touching the grid.
        If txtfilePath.Length = 0 Then Exit Sub
        Try
            LoadFile(txtfilePath)
            '成功
        Catch ex As Exception
            MessageBox.Show(ParentForm, ex.Message, "読み込みエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mSaveFileButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mSaveFileButton.Click
        Dim savefilePath As String = Common.GetSaveTextListFilePath(ParentForm, mFilePath)
        If savefilePath.Length = 0 Then Exit Sub
        Try
            SaveFile(savefilePath)
            MessageBox.Show(Me, String.Format("{0} に保存しました", Path.GetFileName(savefilePath)), "保存完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ParentForm, ex.Message, "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Sub LoadFile(ByVal filePath As String)
        Dim txtList As New List(Of String)

        ' A missing file is ignored silently, and both the grid and mFilePath stay unchanged.
        If filePath.Length = 0 Then Exit Sub
        If My.Computer.FileSystem.FileExists(filePath) = False Then Exit Sub
        Using sr As New StreamReader(filePath, mEncoding)
            ' ReadLine strips line endings, so a file ending in a newline adds no extra empty row.
            While sr.EndOfStream = False
                Dim line As String = sr.ReadLine()
                txtList.Add(line)
            End While
        End Using

        SetTextList(txtList, mEncoding)
        mFilePath = filePath
    End Sub
    Public Sub SaveFile(ByVal filePath As String)
        Dim fileNameDirectory As String = Path.GetDirectoryName(filePath)
        ' A bare file name gives an empty directory, so no folder is created for it.
        If fileNameDirectory.Length > 0 Then
            If My.Computer.FileSystem.DirectoryExists(fileNameDirectory) = False Then
                My.Computer.FileSystem.CreateDirectory(fileNameDirectory)
            End If
        End If

        Dim txtList As List(Of String) = GetTextList()
        ' Passing False overwrites any existing file, and every line, including the last one, ends
        ' with a newline.
        Using sw As New StreamWriter(filePath, False, mEncoding)
            For Each txt As String In txtList
                sw.WriteLine(txt)
            Next
        End Using
        mFilePath = filePath
    End Sub
#End Region

End Class
