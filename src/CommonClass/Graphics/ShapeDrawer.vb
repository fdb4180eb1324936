' Draws a rectangular frame inside a bounding rectangle and exposes nested frame and client areas
' derived from Margin, border width and Padding. TextDrawer and ImageDrawer call the base Draw
' first, so the frame lies underneath their content, and then render into the client rectangle.
' TextDrawer turns its string into a GraphicsPath, can binary-search the largest font size that
' fits, and strokes outlines before a solid or gradient fill. Rotation turns the frame and text
' paths about the centre of the bounding rectangle. Each Draw restores the Graphics smoothing or
' interpolation mode it changed.
Imports System.IO
Imports System.Drawing.Drawing2D

Namespace CommonClass.Graphics

Public Enum ShapeType
	Rectangle
	Square
	Triangle
	Oval
	Circle
End Enum

''' <summary>
''' Renders a string as a filled GraphicsPath inside the base client rectangle, with up to two
''' outline strokes and either a solid or a two-colour linear gradient fill.
''' </summary>
Public Class TextDrawer
	Inherits ShapeDrawer

	Private mText As String = ""
	Private mAlignment As ContentAlignment = ContentAlignment.MiddleCenter
	Private mFontName As String = "メイリオ"
	Private mFontSize As Single = 32
	Private mForeColor As Color = Color.White
	''' <summary>
	''' When true, Draw ignores mFontSize and searches whole sizes between these limits for the
	''' largest one whose outlined text fits the client rectangle.
	''' </summary>
	Private mAutoFontSize As Boolean = True
	Private mAutoFontSizeMin As Single = 1
	Private mAutoFontSizeMax As Single = 100
	''' <summary>
	''' Outline 2 is stroked before outline 1, so a wider outline 2 shows as an outer ring; a width
	''' of 0 disables that stroke, and the larger width sets the room reserved around the text.
	''' </summary>
	Private mOutline1Width As Integer = 0
	Private mOutline1Color As Color = Color.Transparent
	Private mOutline2Width As Integer = 0
	Private mOutline2Color As Color = Color.Transparent
	Private mGradation As Boolean = False
	Private mGradationColor1 As Color = Color.Transparent
	Private mGradationColor2 As Color = Color.Transparent
	''' <summary>
	''' Used only when mGradation is true; Horizontal, the default, and any mode not listed in Draw
	''' run the gradient left to right.
	''' </summary>
	Private mGradationMode As LinearGradientMode
	''' <summary>
	''' Adds DirectionVertical to mStringFormatFlags and switches which ContentAlignment axis feeds
	''' StringFormat.Alignment.
	''' </summary>
	Private mDirectionVertical As Boolean = False
	Private mStringFormatFlags As StringFormatFlags


#Region "プロパティ"

    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
        End Set
    End Property

    Public Property Alignment() As ContentAlignment
        Get
            Return mAlignment
        End Get
        Set(ByVal value As ContentAlignment)
            mAlignment = value
        End Set
    End Property

    Public Property FontName() As String
        Get
            Return mFontName
        End Get
        Set(ByVal value As String)
            mFontName = value
        End Set
    End Property

    Public Property FontSize() As Single
        Get
            Return mFontSize
        End Get
        Set(ByVal value As Single)
            mFontSize = value
        End Set
    End Property

    Public Property ForeColor() As Color
        Get
            Return mForeColor
        End Get
        Set(ByVal value As Color)
            mForeColor = value
        End Set
    End Property

    Public Property AutoFontSize() As Boolean
        Get
            Return mAutoFontSize
        End Get
        Set(ByVal value As Boolean)
            mAutoFontSize = value
        End Set
    End Property

    Public Property AutoFontSizeMin() As Single
        Get
            Return mAutoFontSizeMin
        End Get
        Set(ByVal value As Single)
            mAutoFontSizeMin = value
        End Set
    End Property

    Public Property AutoFontSizeMax() As Single
        Get
            Return mAutoFontSizeMax
        End Get
        Set(ByVal value As Single)
            mAutoFontSizeMax = value
        End Set
    End Property

    Public Property Outline1Width() As Integer
        Get
            Return mOutline1Width
        End Get
        Set(ByVal value As Integer)
            mOutline1Width = value
        End Set
    End Property

    Public Property Outline1Color() As Color
        Get
            Return mOutline1Color
        End Get
        Set(ByVal value As Color)
            mOutline1Color = value
        End Set
    End Property

    Public Property Outline2Width() As Integer
        Get
            Return mOutline2Width
        End Get
        Set(ByVal value As Integer)
            mOutline2Width = value
        End Set
    End Property

    Public Property Outline2Color() As Color
        Get
            Return mOutline2Color
        End Get
        Set(ByVal value As Color)
            mOutline2Color = value
        End Set
    End Property

    Public Property Gradation() As Boolean
        Get
            Return mGradation
        End Get
        Set(ByVal value As Boolean)
            mGradation = value
        End Set
    End Property

    Public Property GradationColor1() As Color
        Get
            Return mGradationColor1
        End Get
        Set(ByVal value As Color)
            mGradationColor1 = value
        End Set
    End Property

    Public Property GradationColor2() As Color
        Get
            Return mGradationColor2
        End Get
        Set(ByVal value As Color)
            mGradationColor2 = value
        End Set
    End Property

    Public Property GradationMode() As LinearGradientMode
        Get
            Return mGradationMode
        End Get
        Set(ByVal value As LinearGradientMode)
            mGradationMode = value
        End Set
    End Property

    Public Property DirectionVertical() As Boolean
        Get
            Return mDirectionVertical
        End Get
        Set(ByVal value As Boolean)
            mDirectionVertical = value
        End Set
    End Property

    Public Property StringFormatFlags() As StringFormatFlags
        Get
            Return mStringFormatFlags
        End Get
        Set(ByVal value As StringFormatFlags)
            mStringFormatFlags = value
        End Set
    End Property

#End Region


    Public Sub New(ByVal rectangle As Rectangle)
        MyBase.New(rectangle)

    End Sub


#Region "描画"

	Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics)
		MyBase.Draw(g)

		' Saved after the base frame is drawn, so the text is always antialiased while the
		' caller's mode comes back at the end.
		Dim backup As SmoothingMode = g.SmoothingMode
		g.SmoothingMode = SmoothingMode.AntiAlias

        Dim clientRectangle = Me.ClientRectangle
		Dim text = mText

		Dim stringFormat As New StringFormat(StringFormat.GenericDefault)
		' GetTextRect grows the measured bounds by this width, so both size fitting and placement
		' leave room for the widest stroke.
		Dim borderWidth As Integer = Math.Max(mOutline1Width, mOutline2Width)

		stringFormat.FormatFlags = mStringFormatFlags

		' In vertical text StringFormat.Alignment runs along the vertical axis, so the Middle and
		' Bottom rows map to Center and Far; in horizontal text the Center and Right columns do.
		If mDirectionVertical Then
			stringFormat.FormatFlags = stringFormat.FormatFlags Or StringFormatFlags.DirectionVertical

			Select Case mAlignment
				Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
					stringFormat.Alignment = StringAlignment.Center

				Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
					stringFormat.Alignment = StringAlignment.Far

				Case Else
					stringFormat.Alignment = StringAlignment.Near

			End Select
		Else
			Select Case mAlignment
				Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
					stringFormat.Alignment = StringAlignment.Center

				Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
					stringFormat.Alignment = StringAlignment.Far

				Case Else
					stringFormat.Alignment = StringAlignment.Near

			End Select
		End If

		Dim font As Font
		If mAutoFontSize Then
			Dim fontSize As Single = GetFontSize(g, clientRectangle, text, mAutoFontSizeMax, mAutoFontSizeMin, borderWidth, stringFormat)
			font = New Font(mFontName, fontSize, FontStyle.Regular)
		Else
			font = New Font(mFontName, mFontSize, FontStyle.Regular)
		End If

		' textRect is the outlined bounds of the text laid out at origin (0,0) with the same
		' format, so subtracting its X and Y cancels alignment and glyph offsets. Example: client
		' X=10, Width=100, textRect X=-3, Width=40, centred: textX = 10+3 + 50-20 = 43, so the
		' visible bounds run from 40 to 80, centred in 10..110. Left and Top alignments add no
		' further offset.
		Dim textRect As Rectangle = GetTextRect(g, text, font, borderWidth, stringFormat)
		Dim textX As Integer = clientRectangle.X - textRect.X
		Select Case mAlignment
			Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
				textX += (clientRectangle.Width \ 2) - (textRect.Width \ 2)

			Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
				textX += clientRectangle.Width - textRect.Width

		End Select
		Dim textY As Integer = clientRectangle.Y - textRect.Y
		Select Case mAlignment
			Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
				textY += (clientRectangle.Height \ 2) - (textRect.Height \ 2)

			Case ContentAlignment.BottomLeft, ContentAlignment.BottomRight, ContentAlignment.BottomCenter
				textY += clientRectangle.Height - textRect.Height

		End Select
		Dim textPoint As New Point(textX, textY)

		Using path As New GraphicsPath()
			path.FillMode = FillMode.Winding
			' Converts the font's line height into an em size using the family's em-height to
			' line-spacing ratio; GetTextRect uses the same formula, so the drawn path matches the
			' measured one.
			Dim emSize As Single = CSng(font.Height) * CSng(font.FontFamily.GetEmHeight(font.Style)) / font.FontFamily.GetLineSpacing(font.Style)

			Call path.AddString(text, font.FontFamily, CInt(font.Style), emSize, textPoint, stringFormat)

			' The pivot is the centre of the whole Rectangle, the same as the base frame, so text
			' and frame turn together; the gradient endpoints below are still taken from the
			' unrotated bounds.
			If Me.RotationAngle <> 0 Then
				Rotation(path, Me.RotationAngle)
			End If

			' 縁取り描画
			If mOutline2Width > 0 Then
				Call DrawOutline(g, path, mOutline2Color, mOutline2Width)
			End If
			If mOutline1Width > 0 Then
				Call DrawOutline(g, path, mOutline1Color, mOutline1Width)
			End If

			' グラデーション描画
			If mGradation Then
				' Outlined text bounds in drawing coordinates: the layout point plus the offset
				' GetTextRect measured at the origin.
				Dim x1 As Integer = textX + textRect.X
				Dim x2 As Integer = x1 + textRect.Width
				Dim y1 As Integer = textY + textRect.Y
				Dim y2 As Integer = y1 + textRect.Height

				Dim startPoint As Point
				Dim endPoint As Point

				' Vertical runs top to bottom, ForwardDiagonal from top-left to bottom-right,
				' BackwardDiagonal from top-right to bottom-left; every other mode runs along the
				' top edge from left to right.
				Select Case mGradationMode
					Case LinearGradientMode.Vertical
						startPoint = New Point(x1, y1)
						endPoint = New Point(x1, y2)

					Case LinearGradientMode.ForwardDiagonal
						startPoint = New Point(x1, y1)
						endPoint = New Point(x2, y2)

					Case LinearGradientMode.BackwardDiagonal
						startPoint = New Point(x2, y1)
						endPoint = New Point(x1, y2)

					Case Else
						startPoint = New Point(x1, y1)
						endPoint = New Point(x2, y1)

				End Select

				Using brush As New LinearGradientBrush(startPoint, endPoint, mGradationColor1, mGradationColor2)
					g.FillPath(brush, path)
				End Using

			Else
				' 文字列の塗りつぶし
				Using brush As New SolidBrush(mForeColor)
					g.FillPath(brush, path)
				End Using

			End If
		End Using

		font.Dispose()
		stringFormat.Dispose()
		g.SmoothingMode = backup
	End Sub


	''' <summary>
	''' Strokes the path several times with round-joined pens that grow by 10 from 4 up to the
	''' target width. For width 25 the pens are 4, 14, 24 and 25; any width of 4 or less gives a
	''' single stroke of exactly that width.
	''' </summary>
	Private Sub DrawOutline(ByVal g As System.Drawing.Graphics, ByVal path As GraphicsPath, ByVal color As Color, ByVal width As Integer)
		Dim i As Integer = -6
		Do
			i = i + 10
			If i > width Then
				i = width
			End If

			Using pen As New Pen(color, i)
				pen.LineJoin = LineJoin.Round
				Call g.DrawPath(pen, path)
			End Using
		Loop While i < width
	End Sub

#End Region


	''' <summary>
	''' Returns fontSizeMax if it fits and fontSizeMin if fontSizeMin+1 does not fit. Otherwise it
	''' bisects whole sizes for one that fits while the next size up does not, which assumes fit
	''' shrinks as size grows. Example: min 1, max 100, fits up to 37: mid 50 fails, then 25 fits
	''' and 26 fits, then 37 fits and 38 fails, so it returns 37.
	''' </summary>
	Private Function GetFontSize(ByVal g As System.Drawing.Graphics, ByVal rect As Rectangle, ByVal text As String, ByVal fontSizeMax As Single, ByVal fontSizeMin As Single, ByVal borderWidth As Integer, ByVal sf As StringFormat) As Single
		If CheckTextBounds(g, rect, text, mFontName, fontSizeMax, borderWidth, sf) Then
			Return fontSizeMax
		End If

		If Not CheckTextBounds(g, rect, text, mFontName, fontSizeMin + 1, borderWidth, sf) Then
			Return fontSizeMin
		End If

		Dim right As Single = fontSizeMax - 1
		Dim left As Single = fontSizeMin + 1

		While left <= right
			Dim mid As Single = CSng(Math.Floor(left + (right - left) / 2))

			If CheckTextBounds(g, rect, text, mFontName, mid, borderWidth, sf) Then
				If Not CheckTextBounds(g, rect, text, mFontName, mid + 1, borderWidth, sf) Then
					Return mid
				End If
				left = mid + 1
			Else
				right = mid - 1
			End If
		End While
		Return fontSizeMin
	End Function

	''' <summary>
	''' Uses a Regular-style font like Draw and compares only width and height with rect; position
	''' is ignored.
	''' </summary>
	Private Function CheckTextBounds(ByVal g As System.Drawing.Graphics, ByVal rect As Rectangle, ByVal text As String, ByVal fontName As String, ByVal fontSize As Single, ByVal borderWidth As Integer, ByVal sf As StringFormat) As Boolean
		Using font As Font = New Font(fontName, fontSize)
			Dim rc As Rectangle = GetTextRect(g, text, font, borderWidth, sf)
			Return (rc.Width <= rect.Width AndAlso rc.Height <= rect.Height)
		End Using
	End Function

	''' <summary>
	''' Lays the string out at origin (0,0), so the returned X and Y can be nonzero or negative
	''' depending on alignment and glyph bearings.
	''' </summary>
	Private Function GetTextRect(ByVal g As System.Drawing.Graphics, ByVal text As String, ByVal font As Font, ByVal borderWidth As Integer, ByVal sf As StringFormat) As Rectangle
		Using path As New GraphicsPath()
			Dim emSize As Single = CSng(font.Height) * CSng(font.FontFamily.GetEmHeight(font.Style)) / font.FontFamily.GetLineSpacing(font.Style)
			Call path.AddString(text, font.FontFamily, CInt(font.Style), emSize, New Point(0, 0), sf)

			Dim rc As RectangleF = path.GetBounds()

			' Half the border goes on each side, plus one pixel of slack: bounds X=2.4, Width=30.6
			' with border 5 give X = 2-2 = 0 and Width = 31+5+1 = 37.
			Dim x As Integer = CInt(rc.X) - borderWidth \ 2
			Dim y As Integer = CInt(rc.Y) - borderWidth \ 2
			Dim w As Integer = CInt(rc.Width) + borderWidth + 1
			Dim h As Integer = CInt(rc.Height) + borderWidth + 1

			Return New Rectangle(x, y, w, h)
		End Using
	End Function

End Class


''' <summary>
''' Draws a bitmap into the base client rectangle according to an ImageLayout mode, after the base
''' frame.
''' </summary>
Public Class ImageDrawer
	Inherits ShapeDrawer

	''' <summary>
	''' Draw reads this bitmap's size or draws it in every layout, so one must be assigned before
	''' drawing.
	''' </summary>
	Private mImage As Bitmap
	Private mImageLayout As ImageLayout = ImageLayout.None
	Private mImageInterpolationMode As InterpolationMode = InterpolationMode.Default


    Public Property Image() As Bitmap
        Get
            Return mImage
        End Get
        Set(ByVal value As Bitmap)
            mImage = value
        End Set
    End Property

    Public Property ImageLayout() As ImageLayout
        Get
            Return mImageLayout
        End Get
        Set(ByVal value As ImageLayout)
            mImageLayout = value
        End Set
    End Property

    Public Property ImageInterpolationMode() As InterpolationMode
        Get
            Return mImageInterpolationMode
        End Get
        Set(ByVal value As InterpolationMode)
            mImageInterpolationMode = value
        End Set
    End Property


    Public Sub New(ByVal rectangle As Rectangle)
        MyBase.New(rectangle)
    End Sub

    Public Sub New(ByVal rectangle As Rectangle, ByVal image As Bitmap, ByVal imageLayout As ImageLayout)
        MyBase.New(rectangle)
        mImage = image
        mImageLayout = imageLayout
    End Sub

	Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics)
		MyBase.Draw(g)

		Dim backup As InterpolationMode = g.InterpolationMode
		g.InterpolationMode = mImageInterpolationMode

        Dim clientRectangle = Me.ClientRectangle
		Dim image = mImage

		Select Case mImageLayout
			' tileNum counts whole tiles, and the loops run one step further for the remainder.
			' Example: client width 250, image 100 gives tileNumX 2, so tiles 0 and 1 are full and
			' tile 2 is cropped to 50.
			Case ImageLayout.Tile
				Dim imageWidth As Integer = image.Width
				Dim imageHeight As Integer = image.Height
				Dim tileNumX As Integer = Math.Max(0, clientRectangle.Width \ imageWidth)
				Dim tileNumY As Integer = Math.Max(0, clientRectangle.Height \ imageHeight)
				For y As Integer = 0 To tileNumY
					For x As Integer = 0 To tileNumX
						Dim dx As Integer = clientRectangle.X + imageWidth * x
						Dim dy As Integer = clientRectangle.Y + imageHeight * y
						Dim dw As Integer
						Dim dh As Integer

						' Edge tiles copy only the top-left dw by dh source pixels into a
						' destination of the same size, so tiles are cropped, never scaled.
						If x < tileNumX AndAlso y < tileNumY Then
							g.DrawImage(image, dx, dy)
						Else
							If x < tileNumX Then
								dw = imageWidth
							Else
								dw = clientRectangle.Width - imageWidth * x
							End If
							If y < tileNumY Then
								dh = imageHeight
							Else
								dh = clientRectangle.Height - imageHeight * y
							End If

							g.DrawImage(image, New Rectangle(dx, dy, dw, dh), New Rectangle(0, 0, dw, dh), GraphicsUnit.Pixel)
						End If
					Next
				Next

			' An image larger than the client area gets a negative offset and extends equally past
			' both edges.
			Case ImageLayout.Center
				Dim dx As Integer = clientRectangle.X + (clientRectangle.Width - image.Width) \ 2
				Dim dy As Integer = clientRectangle.Y + (clientRectangle.Height - image.Height) \ 2

				g.DrawImage(image, dx, dy)

			Case ImageLayout.Stretch
				g.DrawImage(image, clientRectangle)

			' Here dh holds the target width and dw the target height. Example: client 200x100,
			' image 400x300: dh=200, dw=150 exceeds 100, so dw=100 and dh=133, centred at X+33,
			' Y+0.
			Case ImageLayout.Zoom
				Dim dh As Integer = clientRectangle.Width
				Dim dw As Integer = (image.Height * dh) \ image.Width
				If dw > clientRectangle.Height Then
					dw = clientRectangle.Height
					dh = (image.Width * dw) \ image.Height
				End If

				Dim dx As Integer = clientRectangle.X + (clientRectangle.Width - dh) \ 2
				Dim dy As Integer = clientRectangle.Y + (clientRectangle.Height - dw) \ 2

				g.DrawImage(image, New Rectangle(dx, dy, dh, dw))

			' None and any other layout draw unscaled at the client rectangle's top-left.
			Case Else
				g.DrawImage(image, New Point(clientRectangle.X, clientRectangle.Y))

		End Select

		g.InterpolationMode = backup
	End Sub

End Class


''' <summary>
''' Derives two areas from the bounding rectangle: a frame inset by Margin and half the border
''' width, and a client area inset by Margin, the full border width and Padding.
''' </summary>
Public Class ShapeDrawer

	Private mRect As Rectangle
	Private mMargin As Padding
	Private mPadding As Padding
	Private mShapeType As ShapeType
	''' <summary>
	''' Angle in degrees applied by Rotation about the centre of mRect.
	''' </summary>
	Private mRotationAngle As Single
	Private mFrameBorderWidth As Integer
	''' <summary>
	''' A colour with alpha 0 turns off the border or fill in Draw; the default Color value has
	''' alpha 0, so both stay off until set.
	''' </summary>
	Private mFrameBorderColor As Color
	Private mFrameBackColor As Color
	Private mFrameAntiAlias As Boolean


    Public Property Rectangle() As Rectangle
        Get
            Return mRect
        End Get
        Set(ByVal value As Rectangle)
            mRect = value
        End Set
    End Property

    Public ReadOnly Property Location() As Point
        Get
            Return New Point(mRect.X, mRect.Y)
        End Get
    End Property

    Public ReadOnly Property Size() As Size
        Get
            Return New Size(mRect.Width, mRect.Height)
        End Get
    End Property

    Public Property Margin() As Padding
        Get
            Return mMargin
        End Get
        Set(ByVal value As Padding)
            mMargin = value
        End Set
    End Property

    Public Property Padding() As Padding
        Get
            Return mPadding
        End Get
        Set(ByVal value As Padding)
            mPadding = value
        End Set
    End Property

    Public Property ShapeType() As ShapeType
        Get
            Return mShapeType
        End Get
        Set(ByVal value As ShapeType)
            mShapeType = value
        End Set
    End Property

    Public Property RotationAngle() As Single
        Get
            Return mRotationAngle
        End Get
        Set(ByVal value As Single)
            mRotationAngle = value
        End Set
    End Property

    Public Property FrameBorderWidth() As Integer
        Get
            Return mFrameBorderWidth
        End Get
        Set(ByVal value As Integer)
            mFrameBorderWidth = value
        End Set
    End Property

    Public Property FrameBorderColor() As Color
        Get
            Return mFrameBorderColor
        End Get
        Set(ByVal value As Color)
            mFrameBorderColor = value
        End Set
    End Property

    Public Property FrameBackColor() As Color
        Get
            Return mFrameBackColor
        End Get
        Set(ByVal value As Color)
            mFrameBackColor = value
        End Set
    End Property

    Public Property FrameAntiAlias() As Boolean
        Get
            Return mFrameAntiAlias
        End Get
        Set(ByVal value As Boolean)
            mFrameAntiAlias = value
        End Set
    End Property

    Public ReadOnly Property FrameRectangle() As Rectangle
        Get
            Dim point As Point = Me.FrameLocation
            Dim size As Size = Me.FrameSize
            Return New Rectangle(point.X, point.Y, size.Width, size.Height)
        End Get
    End Property

    ''' <summary>
    ''' The border pen is centred on the frame path, so moving the path in by half the width keeps
    ''' the stroke's outer edge near the margin line.
    ''' </summary>
    Public ReadOnly Property FrameLocation() As Point
        Get
            Dim x As Integer = mRect.X + mMargin.Left
            Dim y As Integer = mRect.Y + mMargin.Top
            If mFrameBorderWidth >= 1 Then
                x += mFrameBorderWidth \ 2
                y += mFrameBorderWidth \ 2
            End If

            Return New Point(x, y)
        End Get
    End Property

    Public ReadOnly Property FrameSize() As Size
        Get
            Dim width As Integer = mRect.Width - (mMargin.Left + mMargin.Right)
            Dim height As Integer = mRect.Height - (mMargin.Top + mMargin.Bottom)

            If mFrameBorderWidth >= 1 Then
                ' width\2*2 + width Mod 2 equals the full border width for any positive value, for
                ' example 5 gives 2*2+1 = 5.
                width -= (mFrameBorderWidth \ 2 * 2 + mFrameBorderWidth Mod 2)
                height -= (mFrameBorderWidth \ 2 * 2 + mFrameBorderWidth Mod 2)
            End If

            Return New Size(width, height)
        End Get
    End Property

    Public ReadOnly Property ClientRectangle() As Rectangle
        Get
            Dim point As Point = Me.ClientLocation
            Dim size As Size = Me.ClientSize
            Return New Rectangle(point.X, point.Y, size.Width, size.Height)
        End Get
    End Property

    ''' <summary>
    ''' Content starts inside the full border width rather than half. Example: rect 0,0,200,100,
    ''' margins 5, border 4, padding 3: frame X=7, width 186; client X=12, width 176.
    ''' </summary>
    Public ReadOnly Property ClientLocation() As Point
        Get
            Dim x As Integer = mRect.X + mMargin.Left + mFrameBorderWidth + mPadding.Left
            Dim y As Integer = mRect.Y + mMargin.Top + mFrameBorderWidth + mPadding.Top

            Return New Point(x, y)
        End Get
    End Property

    Public ReadOnly Property ClientSize() As Size
        Get
            Dim width As Integer = mRect.Width - (mMargin.Left + mFrameBorderWidth + mPadding.Left + mPadding.Right + mFrameBorderWidth + mMargin.Right)
            Dim height As Integer = mRect.Height - (mMargin.Top + mFrameBorderWidth + mPadding.Top + mPadding.Bottom + mFrameBorderWidth + mMargin.Bottom)

            Return New Size(width, height)
        End Get
    End Property


    Public Sub New(ByVal rectangle As Rectangle)
        mRect = rectangle
    End Sub


	''' <summary>
	''' Builds a rectangle path for the frame, rotates it if needed, then fills it and strokes it,
	''' each only when its colour is not fully transparent. Smoothing changes only when
	''' FrameAntiAlias is set and is restored afterwards.
	''' </summary>
	Public Overridable Sub Draw(ByVal g As System.Drawing.Graphics)
		Dim smoothingModeBackup As SmoothingMode = g.SmoothingMode
		If mFrameAntiAlias Then
			g.SmoothingMode = SmoothingMode.AntiAlias
		End If

		Dim frameRectangle As Rectangle = Me.FrameRectangle
		Using path As New GraphicsPath()
			path.AddRectangle(frameRectangle)
			If mRotationAngle <> 0 Then
				Rotation(path, mRotationAngle)
			End If

			If mFrameBackColor.A > 0 Then
				Using brush As New SolidBrush(mFrameBackColor)
					g.FillPath(brush, path)
				End Using
			End If
			If mFrameBorderColor.A > 0 AndAlso mFrameBorderWidth > 0 Then
				Using pen As New Pen(mFrameBorderColor, mFrameBorderWidth)
					g.DrawPath(pen, path)
				End Using
			End If
		End Using

		g.SmoothingMode = smoothingModeBackup
	End Sub

	''' <summary>
	''' All three steps are appended, so they apply in order: move the centre to the origin, rotate,
	''' move back. Integer division puts the pivot at, for example, 60,45 for rectangle
	''' 10,20,101,50.
	''' </summary>
	Protected Sub Rotation(ByVal path As GraphicsPath, ByVal angle As Single)
		Dim matrix As New Matrix()
		Dim rectangle As Rectangle = Me.Rectangle
		Dim centerX As Integer = rectangle.X + rectangle.Width \ 2
        Dim centerY As Integer = rectangle.Y + rectangle.Height \ 2

		matrix.Translate(-centerX, -centerY, MatrixOrder.Append)
		matrix.Rotate(angle, MatrixOrder.Append)
		matrix.Translate(centerX, centerY, MatrixOrder.Append)
		path.Transform(matrix)
		matrix.Dispose()
	End Sub

End Class

End Namespace
