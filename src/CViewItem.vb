''' <summary>
''' Abstract base for display items placed on a drawing surface, holding their layout, padding,
''' colors, refresh interval and an optional visibility condition, while subclasses supply ItemType,
''' CheckUpdate and Clone. UpdateValue looks up two strings through the selector table, compares
''' them according to ConditionType and stores the outcome in DrawFlag, returning True only when
''' that flag flips. The AndMore, AndLess, More and Less conditions treat the longer string as
''' larger and compare strings directly only when the lengths are equal. CheckInterval lets a
''' subclass poll at most once per IntervalSec and restarts the wait if the clock moves backwards.
''' Draw fills the background and border only when their alpha is nonzero.
''' </summary>
Public MustInherit Class CViewItem

#Region "イベント"

    Public Event Updated(ByVal sender As Object, ByVal e As EventArgs)

    '更新イベント通知
    Protected Overridable Sub OnUpdated(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Updated(Me, New EventArgs)
    End Sub

#End Region

    Private mUse As Boolean
    Private mName As String
    Private mLocation As Point
    Private mSize As Size
    Private mPadding As Padding

    Private mUseCondition As Boolean
    Private mCondition1 As String
    Private mCondition2 As String
    Private mConditionType As EConditionType

    Private mBorderColor As Color
    Private mBackColor As Color

    Private mIntervalSec As Integer

    Private mPrevDateTime As DateTime
    Private mDrawFlag As Boolean

    Public Sub New()
        Me.New("", New Point(0, 0), New Size(100, 30))
    End Sub

    Public Sub New(ByVal name As String, ByVal location As Point, ByVal size As Size)
        mUse = True
        mName = name
        mLocation = location
        mSize = size
        mCondition1 = ""
        mCondition2 = ""
    End Sub

    Public Enum EViewItemType
        Text
        TextFile
        ImageFile
    End Enum

    Public Enum EConditionType
        '一致する
        Match
        '一致しない
        NotMatch
        '含む
        Include
        '含まない
        NotInclude
        '以降に一致
        StartWith
        '以降に一致しない
        NotStartWith
        'より前に一致
        EndWith
        'より前に一致しない
        NotEndWith
        '以上
        AndMore
        '以下
        AndLess
        'より大きい
        More
        'より小さい
        Less
    End Enum

    Public MustOverride ReadOnly Property ItemType() As EViewItemType

    Public Shared Function GetItemType(ByVal typeText As String, ByVal defaultType As EViewItemType) As EViewItemType
        Try
            If System.Enum.IsDefined(GetType(EViewItemType), typeText) = True Then
                Return DirectCast([Enum].Parse(GetType(EViewItemType), typeText), EViewItemType)
            End If
        Catch ex As Exception
        End Try

        Return defaultType
    End Function

    Public Shared Function GetConditionTypeText(ByVal conditionType As EConditionType) As String
        Select Case conditionType
            Case EConditionType.Match
                Return "と一致する"
            Case EConditionType.NotMatch
                Return "と一致しない"
            Case EConditionType.Include
                Return "が含まれる"
            Case EConditionType.NotInclude
                Return "が含まれない"
            Case EConditionType.StartWith
                Return "で始まる"
            Case EConditionType.NotStartWith
                Return "で始まらない"
            Case EConditionType.EndWith
                Return "で終わる"
            Case EConditionType.NotEndWith
                Return "で終わらない"
            Case EConditionType.AndMore
                Return "以上の"
            Case EConditionType.AndLess
                Return "以下の"
            Case EConditionType.More
                Return "より大きい"
            Case EConditionType.Less
                Return "より小さい"
            Case Else
                Return "?"
        End Select
    End Function

    Public Shared Function GetConditionType(ByVal typeText As String, ByVal defaultType As EConditionType) As EConditionType
        Try
            If System.Enum.IsDefined(GetType(EConditionType), typeText) = True Then
                Return DirectCast([Enum].Parse(GetType(EConditionType), typeText), EConditionType)
            End If
        Catch ex As Exception
        End Try

        Return defaultType
    End Function

    Public Property Use() As Boolean
        Get
            Return mUse
        End Get
        Set(ByVal value As Boolean)
            mUse = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property Location() As Point
        Get
            Return mLocation
        End Get
        Set(ByVal value As Point)
            mLocation = value
        End Set
    End Property

    Public Property Size() As Size
        Get
            Return mSize
        End Get
        Set(ByVal value As Size)
            mSize = value
        End Set
    End Property

    Public ReadOnly Property Rect() As Rectangle
        Get
            Return New Rectangle(mLocation.X, mLocation.Y, mSize.Width, mSize.Height)
        End Get
    End Property

    Public Property Padding() As Padding
        Get
            Return mPadding
        End Get
        Set(ByVal value As Padding)
            mPadding = value
        End Set
    End Property

    '内容開始位置
    Public ReadOnly Property ContentsLocation() As Point
        Get
            Dim x As Integer = mLocation.X + mPadding.Left
            Dim y As Integer = mLocation.Y + mPadding.Top

            Return New Point(x, y)
        End Get
    End Property

    '内容サイズ
    Public ReadOnly Property ContentsSize() As Size
        Get
            Dim width As Integer = Math.Max(1, mSize.Width - (mPadding.Left + mPadding.Right))
            Dim height As Integer = Math.Max(1, mSize.Height - (mPadding.Top + mPadding.Bottom))

            Return New Size(width, height)
        End Get
    End Property

    '内容領域
    Public ReadOnly Property ContentsRect() As Rectangle
        Get
            Dim location As Point = Me.ContentsLocation
            Dim size As Size = Me.ContentsSize

            Return New Rectangle(location.X, location.Y, size.Width, size.Height)
        End Get
    End Property

    '条件を使うか
    Public Property UseCondition() As Boolean
        Get
            Return mUseCondition
        End Get
        Set(ByVal value As Boolean)
            mUseCondition = value
        End Set
    End Property

    Public Property Condition1() As String
        Get
            Return mCondition1
        End Get
        Set(ByVal value As String)
            mCondition1 = value
        End Set
    End Property

    Public Property Condition2() As String
        Get
            Return mCondition2
        End Get
        Set(ByVal value As String)
            mCondition2 = value
        End Set
    End Property

    Public Property ConditionType() As EConditionType
        Get
            Return mConditionType
        End Get
        Set(ByVal value As EConditionType)
            mConditionType = value
        End Set
    End Property

    '枠色
    Public Property BorderColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal value As Color)
            mBorderColor = value
        End Set
    End Property

    '背景色
    Public Property BackColor() As Color
        Get
            Return mBackColor
        End Get
        Set(ByVal value As Color)
            mBackColor = value
        End Set
    End Property

    '更新間隔(秒)
    Public Property IntervalSec() As Integer
        Get
            Return mIntervalSec
        End Get
        Set(ByVal value As Integer)
            mIntervalSec = value
        End Set
    End Property

    '描画フラグ
    Public ReadOnly Property DrawFlag() As Boolean
        Get
            Return mDrawFlag
        End Get
    End Property

    '値の更新
    Public Overridable Function UpdateValue(ByVal selectorTable As SelectorTable) As Boolean
        Dim update As Boolean = False

        Dim ret As Boolean = mUse

        If ret = True AndAlso mUseCondition = True Then
            Dim s1 As String = Common.GetValue(selectorTable, mCondition1)
            Dim s2 As String = Common.GetValue(selectorTable, mCondition2)

            Select Case mConditionType
                Case EConditionType.Match
                    ret = s1 = s2
                Case EConditionType.NotMatch
                    ret = s1 <> s2
                Case EConditionType.Include
                    ret = s1.Contains(s2) = True
                Case EConditionType.NotInclude
                    ret = s1.Contains(s2) = False
                Case EConditionType.StartWith
                    ret = s1.IndexOf(s2) = 0
                Case EConditionType.NotStartWith
                    ret = s1.IndexOf(s2) <> 0
                Case EConditionType.EndWith
                    ret = s1.Length >= s2.Length AndAlso s1.LastIndexOf(s2) = s1.Length - s2.Length
                Case EConditionType.NotEndWith
                    ret = s1.Length < s2.Length OrElse s1.LastIndexOf(s2) <> s1.Length - s2.Length
                Case EConditionType.AndMore
                    Dim length As Integer = s1.Length - s2.Length

                    If length > 0 Then
                        ret = True
                    ElseIf length < 0 Then
                        ret = False
                    Else
                        ret = s1 >= s2
                    End If
                Case EConditionType.AndLess
                    Dim length As Integer = s1.Length - s2.Length

                    If length > 0 Then
                        ret = False
                    ElseIf length < 0 Then
                        ret = True
                    Else
                        ret = s1 <= s2
                    End If
                Case EConditionType.More
                    Dim length As Integer = s1.Length - s2.Length

                    If length > 0 Then
                        ret = True
                    ElseIf length < 0 Then
                        ret = False
                    Else
                        ret = s1 > s2
                    End If
                Case EConditionType.Less
                    Dim length As Integer = s1.Length - s2.Length

                    If length > 0 Then
                        ret = False
                    ElseIf length < 0 Then
                        ret = True
                    Else
                        ret = s1 < s2
                    End If
            End Select
        End If

        If mDrawFlag <> ret Then
            mDrawFlag = ret
            update = True
        End If

        Return update
    End Function

    '更新タイミングのチェック
    Protected Function CheckInterval() As Boolean
        If mIntervalSec > 0 Then
            Dim nowTime As DateTime = Date.Now

            If mPrevDateTime <= nowTime AndAlso nowTime < mPrevDateTime.AddSeconds(mIntervalSec) = True Then Return False

            mPrevDateTime = Date.Now
        End If

        Return True
    End Function

    '値の更新チェック
    Public MustOverride Function CheckUpdate() As Boolean

    '描画
    Public Overridable Sub Draw(ByVal g As Graphics)
        If mBackColor.A > 0 Then
            Using brush As New SolidBrush(mBackColor)
                g.FillRectangle(brush, Rect)
            End Using
        End If

        If Me.BorderColor.A > 0 Then
            Using pen As New Pen(mBorderColor)
                g.DrawRectangle(pen, New Rectangle(Rect.X, Rect.Y, Rect.Width - 1, Rect.Height - 1))
            End Using
        End If
    End Sub

    'クローン
    Public MustOverride Function Clone() As CViewItem

End Class
