' Shows an image file inside the item's rectangle, loading it from a path that the path set
' resolves from a selector table. UpdateValue resolves the path afresh, while CheckUpdate, gated
' by the base interval, rechecks the path last loaded. Both reload through CheckUpdateFile and
' UpdateFile when the path changes or the file's last write time no longer matches the one
' recorded at load. mFilePathValue, mFileUpdatetime and mImage hold the load state that these
' methods share. Draw paints mImage after the base background and border, placed according to
' ImageLayout.
Imports System.Drawing.Drawing2D

Public Class CViewImageFileItem
    Inherits CViewItem
    Implements IVidFilePathSet

    Private mVidFilePathSet As New CVidFilePathSet("")
    ''' <summary>
    ''' The default None is not handled by name in DrawImage, so it falls to Case Else and the image
    ''' is drawn unscaled at the item's top-left corner.
    ''' </summary>
    Private mImageLayout As ImageLayout = ImageLayout.None

    ''' <summary>
    ''' Path of the last load attempt. It is reset to "" when a load throws, so the next check sees
    ''' a different path and tries again.
    ''' </summary>
    Private mFilePathValue As String = ""
    ''' <summary>
    ''' Last write time recorded at load. CheckUpdateFile compares it with the file's current time
    ''' to detect edits made in place to the same path.
    ''' </summary>
    Private mFileUpdatetime As DateTime
    ''' <summary>
    ''' Owned copy of the image that is not tied to the file. It is disposed when replaced and stays
    ''' Nothing while no file is loaded.
    ''' </summary>
    Private mImage As Bitmap

    Public Overrides ReadOnly Property ItemType() As EViewItemType
        Get
            Return EViewItemType.ImageFile
        End Get
    End Property

    Public ReadOnly Property VidFilePathSet() As CVidFilePathSet Implements IVidFilePathSet.VidFilePathSet
        Get
            Return mVidFilePathSet
        End Get
    End Property

    Public Property ImageLayout() As ImageLayout
        Get
            Return mImageLayout
        End Get
        Set(ByVal value As ImageLayout)
            mImageLayout = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal name As String, ByVal location As Point, ByVal size As Size)
        MyBase.New(name, location, size)
    End Sub

    ''' <summary>
    ''' Returns True if either the base draw flag flipped or the image was reloaded, so callers
    ''' repaint for both reasons.
    ''' </summary>
    Public Overrides Function UpdateValue(ByVal selectorTable As SelectorTable) As Boolean
        Dim ret As Boolean = MyBase.UpdateValue(selectorTable)

        Dim filePath As String = mVidFilePathSet.GetFilePath(selectorTable)

        If Me.CheckUpdateFile(filePath) = True Then
            Me.UpdateFile(filePath)
            ret = True
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Periodic poll that reuses the stored path instead of resolving it again, so it only notices
    ''' changes to the file already loaded.
    ''' </summary>
    Public Overrides Function CheckUpdate() As Boolean
        If MyBase.CheckInterval() = False Then Return False

        If Me.CheckUpdateFile(mFilePathValue) = True Then
            Me.UpdateFile(mFilePathValue)
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Any change of path counts as an update, even a change to an empty path, so clearing the path
    ''' unloads the image. The same empty path never counts. The same non-empty path counts only if
    ''' the file exists and its write time differs. A missing file or an IO error is treated as no
    ''' change, which keeps the current image on screen.
    ''' </summary>
    Private Function CheckUpdateFile(ByVal filePath As String) As Boolean
        If filePath <> mFilePathValue Then Return True

        If filePath.Length = 0 Then Return False

        Try
            If My.Computer.FileSystem.FileExists(filePath) = True Then
                Dim updateTime As DateTime = System.IO.File.GetLastWriteTime(filePath)

                If mFileUpdatetime <> updateTime Then Return True
            End If
        Catch ex As Exception
        End Try

        Return False
    End Function

    Private Sub UpdateFile(ByVal filePath As String)
        ' The previous image is held in a local and mImage is cleared first, so a missing file or
        ' a failed load leaves mImage as Nothing, and the old bitmap is released at the end in
        ' every case.
        Dim bitmap As Bitmap = mImage
        mImage = Nothing

        Try
            If My.Computer.FileSystem.FileExists(filePath) = True Then
                ' Copying into a new Bitmap lets the file-backed one be disposed, so the file is
                ' not kept locked.
                ' libgdiplus (Mono) takes no "\" in a path, so it gets the system's separator.
                Using img As New Bitmap(filePath.Replace("\", IO.Path.DirectorySeparatorChar))
                    mImage = New Bitmap(img)
                End Using

                ' The write time is only recorded after a successful load, so a later same-path
                ' check compares against the file that was actually shown.
                mFileUpdatetime = System.IO.File.GetLastWriteTime(filePath)
            End If

            ' The path is recorded even when the file does not exist, so checks on the same path
            ' then depend only on the file's existence and write time.
            mFilePathValue = filePath
        Catch ex As Exception
            ' Clearing the path makes the next CheckUpdateFile call see a different path and retry
            ' the load.
            mFilePathValue = ""
        End Try

        If bitmap IsNot Nothing Then bitmap.Dispose()
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics)
        MyBase.Draw(g)

        If mImage IsNot Nothing Then DrawImage(g, mImage)
    End Sub

    Private Sub DrawImage(ByVal g As Graphics, ByVal image As Bitmap)
        Select Case mImageLayout
            Case ImageLayout.Tile
                Dim imageWidth As Integer = image.Width
                Dim imageHeight As Integer = image.Height
                ' Only whole tiles are drawn. For example, an item 250 wide with an image 100 wide
                ' gives 250 \ 100 = 2 columns, leaving 50 px empty. An image larger than the item
                ' still gets one tile at full size.
                Dim tileX As Integer = Math.Max(1, Me.Size.Width \ imageWidth)
                Dim tileY As Integer = Math.Max(1, Me.Size.Height \ imageHeight)

                For y As Integer = 0 To tileY - 1
                    For x As Integer = 0 To tileX - 1
                        g.DrawImage(image, Me.Location.X + imageWidth * x, Me.Location.Y + imageHeight * y)
                    Next x
                Next y

            Case ImageLayout.Center
                ' If the image is larger than the item, the offset goes negative and the overflow
                ' is split evenly on both sides. For example, an item 100 wide with an image 140
                ' wide gives x = Location.X - 20.
                Dim x As Integer = Me.Location.X + (Me.Size.Width - image.Width) \ 2
                Dim y As Integer = Me.Location.Y + (Me.Size.Height - image.Height) \ 2

                g.DrawImage(image, x, y)

            Case ImageLayout.Stretch
                ' Fills the whole item rectangle and ignores the image's aspect ratio.
                g.DrawImage(image, Me.Rect)

            Case ImageLayout.Zoom
                Dim imageWidth As Integer = image.Width
                Dim imageHeight As Integer = image.Height
                Dim width As Integer = Me.Size.Width
                Dim height As Integer = Me.Size.Height

                ' Zoom only shrinks the image and never enlarges it, fitting the width first and
                ' then the height. For example, a 400x200 image in a 200x150 item becomes 200x100
                ' (200*(200/400)=100), which already fits the height, and is centered with a y
                ' offset of (150-100)\2=25. Int truncates the scaled size, and Max keeps it at
                ' least 1 px.
                If imageWidth > width Then
                    imageHeight = Math.Max(1, CInt(Int(imageHeight * (width / imageWidth))))
                    imageWidth = width
                End If

                If imageHeight > height Then
                    imageWidth = Math.Max(1, CInt(Int(imageWidth * (height / imageHeight))))
                    imageHeight = height
                End If

                Dim x As Integer = Me.Location.X + (width - imageWidth) \ 2
                Dim y As Integer = Me.Location.Y + (height - imageHeight) \ 2

                g.DrawImage(image, New Rectangle(x, y, imageWidth, imageHeight))

            Case Else
                g.DrawImage(image, Me.Location)

        End Select
    End Sub

    ''' <summary>
    ''' Copies settings only. The loaded image, path value and timestamp are not copied, so the
    ''' clone loads its file on its first UpdateValue.
    ''' </summary>
    Public Overrides Function Clone() As CViewItem
        Dim view As New CViewImageFileItem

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
            .ImageLayout = Me.ImageLayout
        End With

        Return view
    End Function
End Class
