' Shows a text file's contents in the item's content area, with the path resolved from a selector
' table. UpdateValue stores the resolved path and rereads the file on every call, while
' CheckUpdate, gated by the base interval, rereads it only when CheckUpdateFile reports a change.
' Both return True when the draw flag flips or the text read differs from mTextValue. Draw paints
' the base background and border, then fits the text by stepping the font size down from
' FontSizeMax and places it according to Alignment.
Imports System.Drawing.Drawing2D

Public Class CViewTextFileItem
    Inherits CViewItem
    Implements IVidFilePathSet
    Implements IViewItemText

    Private mVidFilePathSet As New CVidFilePathSet("")
    Private mAlignment As ContentAlignment = ContentAlignment.MiddleCenter
    Private mWordBreak As Boolean = False
    Private mFontName As String = Common.DEFAULT_FONT_NAME
    ''' <summary>
    ''' Lower and upper bounds for the auto-fit in DrawText, in points, because Font(name, size)
    ''' measures in points.
    ''' </summary>
    Private mFontSizeMin As Single = 9.0!
    Private mFontSizeMax As Single = 32.0!
    Private mForeColor As Color = Color.White

    ''' <summary>
    ''' Last resolved path. Unlike the image item, it is assigned in UpdateValue before the file is
    ''' read, not after.
    ''' </summary>
    Private mFilePathValue As String = ""
    ''' <summary>
    ''' Write time captured at the last successful read. CheckUpdateFile compares it to detect edits
    ''' made in place to the file.
    ''' </summary>
    Private mFileUpdatetime As DateTime
    ''' <summary>
    ''' Text currently displayed. Fresh reads are compared against it so that unchanged content
    ''' reports no update.
    ''' </summary>
    Private mTextValue As String = ""

    Public Overrides ReadOnly Property ItemType() As EViewItemType
        Get
            Return EViewItemType.TextFile
        End Get
    End Property

    Public ReadOnly Property VidFilePathSet() As CVidFilePathSet Implements IVidFilePathSet.VidFilePathSet
        Get
            Return mVidFilePathSet
        End Get
    End Property

    Public Property Alignment() As ContentAlignment Implements IViewItemText.Alignment
        Get
            Return mAlignment
        End Get
        Set(ByVal value As ContentAlignment)
            mAlignment = value
        End Set
    End Property

    Public Property WordBreak() As Boolean Implements IViewItemText.WordBreak
        Get
            Return mWordBreak
        End Get
        Set(ByVal value As Boolean)
            mWordBreak = value
        End Set
    End Property

    Public Property ForeColor() As Color Implements IViewItemText.ForeColor
        Get
            Return mForeColor
        End Get
        Set(ByVal value As Color)
            mForeColor = value
        End Set
    End Property

    Public Property FontName() As String Implements IViewItemText.FontName
        Get
            Return mFontName
        End Get
        Set(ByVal value As String)
            mFontName = value
        End Set
    End Property

    Public Property FontSizeMin() As Single Implements IViewItemText.FontSizeMin
        Get
            Return mFontSizeMin
        End Get
        Set(ByVal value As Single)
            mFontSizeMin = value
        End Set
    End Property

    Public Property FontSizeMax() As Single Implements IViewItemText.FontSizeMax
        Get
            Return mFontSizeMax
        End Get
        Set(ByVal value As Single)
            mFontSizeMax = value
        End Set
    End Property

    Public Overrides Function UpdateValue(ByVal selectorTable As SelectorTable) As Boolean
        Dim ret As Boolean = MyBase.UpdateValue(selectorTable)

        Dim filePath As String = mVidFilePathSet.GetFilePath(selectorTable)
        ' Because the path is stored before CheckUpdateFile could ever see it, the path-change
        ' branch there does not fire from this method, and the file is read unconditionally on
        ' each call.
        mFilePathValue = filePath

        If Me.UpdateFile(mFilePathValue) Then ret = True

        Return ret
    End Function

    Public Overrides Function CheckUpdate() As Boolean
        If MyBase.CheckInterval() = False Then Return False

        ' AndAlso makes UpdateFile run only when a change is detected, and the result is True only
        ' when the text actually differs.
        If Me.CheckUpdateFile(mFilePathValue) = True AndAlso _
           Me.UpdateFile(mFilePathValue) = True Then

            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' An empty path always returns True, so each interval calls UpdateFile, which yields "" and
    ''' reports a change only if the displayed text was non-empty. A missing file or an IO error
    ''' returns False, which keeps the old text.
    ''' </summary>
    Private Function CheckUpdateFile(ByVal filePath As String) As Boolean
        If filePath <> mFilePathValue Then Return True

        If filePath.Length = 0 Then Return True

        Try
            If My.Computer.FileSystem.FileExists(filePath) = True Then
                Dim updateTime As DateTime = System.IO.File.GetLastWriteTime(filePath)

                If mFileUpdatetime <> updateTime Then Return True
            End If
        Catch ex As Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Reads the whole file using the encoding taken from the app config. An empty path, a missing
    ''' file or a read error all produce "", which clears the displayed text. Returns True only when
    ''' the new text differs from mTextValue.
    ''' </summary>
    Private Function UpdateFile(ByVal filePath As String) As Boolean
        Dim text As String = ""

        If filePath.Length > 0 Then
            Try
                If My.Computer.FileSystem.FileExists(filePath) = True Then
                    Using sr As New System.IO.StreamReader(filePath, App.Config.File.GetTextListFileEncoding)
                        text = sr.ReadToEnd
                    End Using

                    mFileUpdatetime = System.IO.File.GetLastWriteTime(filePath)
                Else
                    text = ""
                End If
            Catch ex As Exception
                text = ""
            End Try
        End If

        If mTextValue <> text Then
            mTextValue = text
            Return True
        End If

        Return False
    End Function

    Public Overrides Sub Draw(ByVal g As Graphics)
        MyBase.Draw(g)

        DrawText(g, mTextValue)
    End Sub

    '文字描画
    Private Sub DrawText(ByVal g As Graphics, ByVal text As String)
        ' Starts at FontSizeMax and lowers the size by 1 until the measured text fits
        ' ContentsSize, or until one more step would fall below FontSizeMin. For example, with max
        ' 32 and min 9, text that first fits at 20 stops at 20, and text that never fits ends at 9
        ' and may overflow. The measurement has no layout width, so it ignores WordBreak wrapping.
        ' If FontSizeMax is below FontSizeMin, only FontSizeMax is tried.
        Dim fontSize As Single = Me.FontSizeMax
        Dim areaSize As Size = Me.ContentsSize

        Do
            Using measureFont As New Font(mFontName, fontSize)
                Dim size As SizeF = g.MeasureString(text, measureFont)

                If size.Width <= areaSize.Width AndAlso size.Height <= areaSize.Height Then
                    Exit Do
                End If
            End Using

            If fontSize - 1.0! < mFontSizeMin Then Exit Do
            fontSize -= 1.0!
        Loop

        Using format As New StringFormat
            ' The horizontal position comes from the alignment's column. Left and any other value
            ' fall to Near.
            Select Case Me.Alignment
                Case ContentAlignment.TopCenter, _
                    ContentAlignment.MiddleCenter, _
                    ContentAlignment.BottomCenter

                    format.Alignment = StringAlignment.Center

                Case ContentAlignment.TopRight, _
                    ContentAlignment.MiddleRight, _
                    ContentAlignment.BottomRight

                    format.Alignment = StringAlignment.Far

                Case Else
                    format.Alignment = StringAlignment.Near

            End Select

            ' The vertical position comes from the alignment's row. Top and any other value fall
            ' to Near.
            Select Case Me.Alignment
                Case ContentAlignment.MiddleLeft, _
                    ContentAlignment.MiddleCenter, _
                    ContentAlignment.MiddleRight

                    format.LineAlignment = StringAlignment.Center

                Case ContentAlignment.BottomLeft, _
                    ContentAlignment.BottomCenter, _
                    ContentAlignment.BottomRight

                    format.LineAlignment = StringAlignment.Far

                Case Else
                    format.LineAlignment = StringAlignment.Near

            End Select

            ' Assigning NoWrap replaces every other format flag. When WordBreak is True, the text
            ' wraps within ContentsRect.
            If Me.WordBreak = False Then format.FormatFlags = StringFormatFlags.NoWrap

            Using font As New Font(mFontName, fontSize)
                Using brush As New SolidBrush(Me.ForeColor)
                    ' Drawn into ContentsRect, so the padding is left clear and the text is laid
                    ' out with the font size chosen by the loop above.
                    g.DrawString(text, font, brush, Me.ContentsRect, format)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Copies settings only. The displayed text, path and timestamp start empty until the clone's
    ''' first UpdateValue.
    ''' </summary>
    Public Overrides Function Clone() As CViewItem
        Dim view As New CViewTextFileItem

        With view
            .Use = Me.Use
            .Name = Me.Name
            .Location = Me.Location
            .Size = Me.Size
            .Padding = Me.Padding
            .UseCondition = Me.UseCondition
            .Condition1 = Me.Condition1
            .Condition2 = Me.Condition2
            .ConditionType = Me.ConditionType
            .BorderColor = Me.BorderColor
            .BackColor = Me.BackColor
            .IntervalSec = Me.IntervalSec

            .VidFilePathSet.FolderPath = Me.mVidFilePathSet.FolderPath
            .VidFilePathSet.VidFileName = Me.mVidFilePathSet.VidFileName
            .Alignment = Me.Alignment
            .WordBreak = Me.WordBreak
            .FontName = Me.FontName
            .FontSizeMin = Me.FontSizeMin
            .FontSizeMax = Me.FontSizeMax
            .ForeColor = Me.ForeColor
        End With

        Return view
    End Function
End Class
