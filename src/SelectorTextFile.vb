''' <summary>
''' A selector item control that displays the text of a file whose path is resolved from a selector
''' table, and reports each text change through ValueChanged. SetSelectorItem must be called first:
''' it stores the selector and item that Vid, the title and UpdateValue rely on, then enables
''' timChecker. UpdateValue runs at most once per interval, resolves the path, rereads the file only
''' when the path or its last write time has changed, and passes the text to ChangeValue. The text
''' box's TextChanged handler then copies the text into mValue and raises the event.
''' </summary>
Public Class SelectorTextFile
    Implements ISelectorItemControl
    Public Event ValueChanged As ISelectorItemControl.ValueChangedEventHandler Implements ISelectorItemControl.ValueChanged
    Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
        RaiseEvent ValueChanged(Me, e)
    End Sub

    Private mSelector As CSelector
    Private mSelectorItem As CSelectorTextFileItem

    Public ReadOnly Property SelectorID() As String Implements ISelectorItemControl.SelectorID
        Get
            If mSelector IsNot Nothing Then
                Return mSelector.ID
            End If
            Return ""
        End Get
    End Property
    Public ReadOnly Property ItemID() As String Implements ISelectorItemControl.ItemID
        Get
            If mSelectorItem IsNot Nothing Then
                Return mSelectorItem.ID
            End If
            Return ""
        End Get
    End Property
    Public ReadOnly Property Vid() As String Implements ISelectorItemControl.Vid
        Get
            Return Common.GetVid(mSelector, mSelectorItem)
        End Get
    End Property

    Private mValue As String = ""
    Public ReadOnly Property Value() As String Implements ISelectorItemControl.Value
        Get
            Return mValue
        End Get
    End Property

    Private mIntervalSec As Integer = 1
    ''' <summary>
    ''' Start of the current throttle window for UpdateValue. With mIntervalSec at zero or below,
    ''' the throttle is skipped entirely.
    ''' </summary>
    Private mPrevDateTime As Date = Date.Now

    Public Sub SetSelectorItem(ByVal selector As CSelector, ByVal selectorItem As CSelectorTextFileItem)
        mSelector = selector
        mSelectorItem = selectorItem

        With mSelectorItem
            pnlButton.Visible = .UseOpenButton
        End With

        Text = String.Format("{0} - {1}", mSelector.Name, mSelectorItem.Name)

        timChecker.Enabled = True
    End Sub
    Public Sub ActionFocus() Implements ISelectorItemControl.ActionFocus
        txt.Focus()
        txt.SelectAll()
    End Sub

    Public Sub ChangeValue(ByVal value As String) Implements ISelectorItemControl.ChangeValue
        ' Assigning only on a real difference keeps TextChanged, and so ValueChanged, from firing
        ' when a reread yields the same text.
        If txt.Text <> value Then
            txt.Text = value
        End If
    End Sub
    ''' <summary>
    ''' Adds number to the current value. A non-integer value falls back to Val's leading numeric
    ''' part, so "12abc" plus 3 becomes "15". Any exception, such as integer overflow, is swallowed
    ''' and the text stays unchanged.
    ''' </summary>
    Public Sub ChangeValue(ByVal number As Integer) Implements ISelectorItemControl.ChangeValue
        Try
            Dim curNum As Integer
            If Integer.TryParse(mValue, curNum) = False Then
                curNum = CInt(Val(mValue))
            End If
            Me.ChangeValue((curNum + number).ToString())
        Catch ex As Exception
        End Try
    End Sub

    Dim mFilePath As String = ""
    Dim mFileUpdatetime As Date
    Dim mTextValue As String = ""

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn.Click
        Try
            ' Opens the last resolved path with its default handler. The button is enabled only if
            ' that file existed when it was last read.
            Process.Start(mFilePath)

        Catch ex As Exception
        End Try
    End Sub
    Private Sub ActionAutoHeight()
        Dim newHeight As Integer = txt.Height + 4
        If Me.Height <> newHeight Then
            Me.Height = newHeight
        End If
    End Sub
    Private Sub ChangeButtonWidth()
        Dim newWidth As Integer = lblWidth.Width + 26
        If pnlButton.Width <> newWidth Then
            pnlButton.Width = newWidth
        End If
    End Sub
    Private Sub txt_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt.SizeChanged
        ActionAutoHeight()
    End Sub

    Private Sub lblWidth_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWidth.SizeChanged
        ChangeButtonWidth()
    End Sub

    Public Sub UpdateValue(ByVal selectorTable As SelectorTable)
        If mIntervalSec > 0 Then
            Dim currentDateTime As Date = Date.Now
            ' Skips the update while now is inside [prev, prev + interval). With a 1-second
            ' interval and prev at 10:00:00, a call at 10:00:00.5 exits and one at 10:00:01
            ' proceeds. If the clock moves backwards, the first test fails, so the update runs and
            ' the window restarts.
            If mPrevDateTime <= currentDateTime AndAlso currentDateTime < mPrevDateTime.AddSeconds(mIntervalSec) Then
                Exit Sub
            End If
            mPrevDateTime = Date.Now
        End If

        Dim newFilePath As String = mSelectorItem.VidFilePathSet.GetFilePath(selectorTable)

        If CheckFileValueChanged(newFilePath) Then
            mFilePath = newFilePath

            Dim btnEnabled As Boolean
            Dim txtValue As String

            Try
                If mFilePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(mFilePath) Then
                    btnEnabled = True
                    Using sr As New IO.StreamReader(newFilePath, modMain.App.Config.File.GetTextListFileEncoding())
                        ' CRLF pairs become a literal \n and tabs a literal \t, so a multi-line
                        ' file shows on one line. A lone LF is left as it is.
                        txtValue = sr.ReadToEnd().Replace(vbCrLf, "\n").Replace(vbTab, "\t")
                    End Using
                    ' Remembered so that CheckFileValueChanged can skip rereading an unchanged
                    ' file.
                    mFileUpdatetime = IO.File.GetLastWriteTime(newFilePath)
                Else
                    btnEnabled = False
                    txtValue = ""
                End If
            Catch ex As Exception
                btnEnabled = False
                txtValue = ""
            End Try

            btn.Enabled = btnEnabled
            ChangeValue(txtValue)
        End If
    End Sub
    ''' <summary>
    ''' Returns True for a new path, an empty path, a missing file, or a different write time. An
    ''' empty or missing path therefore takes the reload branch on every unthrottled pass, and the
    ''' text stays "".
    ''' </summary>
    Private Function CheckFileValueChanged(ByVal filePath As String) As Boolean
        If filePath <> mFilePath Then
            Return True
        End If

        If filePath.Length = 0 Then
            Return True
        End If

        If My.Computer.FileSystem.FileExists(filePath) = False Then
            Return True
        End If

        Dim updateTime As Date = IO.File.GetLastWriteTime(filePath)
        If updateTime <> mFileUpdatetime Then
            Return True
        End If

        Return False
    End Function

    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt.TextChanged
        mValue = txt.Text

        OnValueChanged(New EventArgs())
    End Sub
End Class
