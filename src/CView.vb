''' <summary>
''' Describes one view screen: its size and colours, whether it is shown through a list of CViewItem
''' objects or an HTML file, and those items. UpdateValue passes value refreshes down to the items
''' in use, CheckUpdate asks the drawn items whether a redraw is needed, and Draw paints the
''' background and then the items in reverse list order. Item Updated events are forwarded as this
''' view's Updated for items added through SetViewItemList or Clone, but not for items added
''' straight to ViewItemList. SizeChanged fires only when the size actually changes.
''' </summary>
Public Class CView

    Public Enum EViewType
        ''' <summary>
        ''' ViewItemによる描画
        ''' </summary>
        ''' <remarks></remarks>
        ViewItem
        ''' <summary>
        ''' HTML描画(IE)
        ''' </summary>
        ''' <remarks></remarks>
        HTML
    End Enum

    ''' <summary>
    ''' 文字列からEViewtypeを取得します。
    ''' </summary>
    ''' <param name="typeText"></param>
    ''' <param name="defaultType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetViewType(ByVal typeText As String, ByVal defaultType As EViewType) As EViewType
        ' Matching is by exact, case-sensitive name: "HTML" parses, but "html" or the number text
        ' "1" returns defaultType. A Nothing argument throws inside IsDefined and also falls back
        ' to defaultType.
        Try
            If [Enum].IsDefined(GetType(EViewType), typeText) Then
                Return CType([Enum].Parse(GetType(EViewType), typeText), EViewType)
            End If
        Catch ex As Exception
        End Try
        Return defaultType
    End Function


    ''' <summary>
    ''' 更新されたことを通知します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event Updated(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' The sender is passed through unchanged, and viewItem_Updated supplies this view as the
    ''' sender.
    ''' </summary>
    Protected Overridable Sub OnUpdated(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Updated(sender, e)
    End Sub

    ''' <summary>
    ''' 位置が変更されたことを通知します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event LocationChanged(ByVal sender As Object, ByVal e As EventArgs)
    Protected Overridable Sub OnLocationChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent LocationChanged(sender, e)
    End Sub

    ''' <summary>
    ''' サイズが変更されたことを通知します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
    Protected Overridable Sub OnSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent SizeChanged(sender, e)
    End Sub


    ''' <summary>
    ''' Colours start as Color.Empty, whose alpha is 0, so Draw paints no background until BackColor
    ''' is set. mViewType starts as ViewItem.
    ''' </summary>
    Private mUse As Boolean
    Private mName As String
    Private mViewType As EViewType
    Private mSize As Size
    Private mTransparentColor As Color
    Private mBackColor As Color
    Private mViewItemList As List(Of CViewItem)
    Private mHtmlFilePath As String

    Public Sub New()
        ' The default view is 640 by 480 with an empty name.
        Me.New("", New Size(640, 480))
    End Sub

    Public Sub New(ByVal name As String, ByVal size As Size)
        mUse = True
        mName = name
        mSize = size
        mViewItemList = New List(Of CViewItem)
        mHtmlFilePath = ""
    End Sub

    ''' <summary>
    ''' 項目が使用されるならTrue
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Use() As Boolean
        Get
            Return mUse
        End Get
        Set(ByVal value As Boolean)
            mUse = value
        End Set
    End Property

    ''' <summary>
    ''' View名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    ''' <summary>
    ''' ViewTypeを取得または設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ViewType() As EViewType
        Get
            Return mViewType
        End Get
        Set(ByVal value As EViewType)
            mViewType = value
        End Set
    End Property

    ''' <summary>
    ''' ビュー画面サイズ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Size() As Size
        Get
            Return mSize
        End Get
        Set(value As Size)
            ' Size equality compares width and height, so assigning the same size raises nothing.
            If mSize.Equals(value) Then Return
            mSize = value
            OnSizeChanged(Me, New EventArgs)
        End Set
    End Property

    ''' <summary>
    ''' 透明色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TransparentColor() As Color
        Get
            Return mTransparentColor
        End Get
        Set(ByVal value As Color)
            mTransparentColor = value
        End Set
    End Property

    ''' <summary>
    ''' HTMLファイルパスを取得または設定する。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HtmlFilePath() As String
        Get
            Return mHtmlFilePath
        End Get
        Set(value As String)
            mHtmlFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' 背景色を取得または設定する。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackColor() As Color
        Get
            Return mBackColor
        End Get
        Set(ByVal value As Color)
            mBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' CViewItemのコレクション
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ViewItemList() As List(Of CViewItem)
        Get
            Return mViewItemList
        End Get
    End Property
    ''' <summary>
    ''' CViewItemのコレクションをコピーします。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Sub SetViewItemList(ByVal viewItemList As List(Of CViewItem))
        ' Handlers are detached from the old items so removed items stop raising this view's
        ' Updated. The new items are the caller's own instances, not copies.
        For Each item As CViewItem In mViewItemList
            RemoveHandler item.Updated, AddressOf viewItem_Updated
        Next

        mViewItemList.Clear()
        For Each item As CViewItem In viewItemList
            mViewItemList.Add(item)
            AddHandler item.Updated, AddressOf viewItem_Updated
        Next

    End Sub

    ''' <summary>
    ''' ViewItemのValueを更新する。
    ''' </summary>
    ''' <param name="selectorTable">CSelectorTable</param>
    ''' <remarks></remarks>
    Public Function UpdateValue(ByVal selectorTable As SelectorTable) As Boolean
        ' Items with Use set to False are skipped. Every other item is still updated after one
        ' reports a change, and the result is True if at least one did.
        Dim ret As Boolean = False
        For Each viewItem As CViewItem In mViewItemList
            If viewItem.Use = False Then Continue For

            If viewItem.UpdateValue(selectorTable) Then
                ret = True
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' 更新が必要ならTrueを返します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckUpdate() As Boolean
        ' Only items with DrawFlag set are asked, and the loop does not stop at the first True.
        Dim ret As Boolean = False
        For Each viewItem As CViewItem In mViewItemList
            If viewItem.DrawFlag = False Then
                ' 描画なし
            Else
                If viewItem.CheckUpdate Then
                    ret = True
                End If
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' 描画処理
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub Draw(ByVal g As Graphics)

        ' Skipped when alpha is 0, as with Color.Empty, so the surface keeps what is already
        ' drawn. The fill covers 0,0 to Size, whatever the Graphics clip is.
        If mBackColor.A > 0 Then
            Using sb As New SolidBrush(mBackColor)
                Dim rect As New Rectangle(0, 0, mSize.Width, mSize.Height)
                g.FillRectangle(sb, rect)
            End Using
        End If

        Dim count As Integer = mViewItemList.Count
        ' Runs from last to first: with three items it draws indexes 2, 1, then 0, so earlier
        ' items in the list end up on top.
        For i As Integer = count - 1 To 0 Step -1
            Dim viewItem As CViewItem = mViewItemList(i)
            If viewItem.DrawFlag Then
                viewItem.Draw(g)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Re-raises the event with this view as the sender and the item's EventArgs unchanged.
    ''' </summary>
    Private Sub viewItem_Updated(ByVal sender As Object, ByVal e As EventArgs)
        OnUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' クローンを作成する。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As CView
        ' Items are cloned through CViewItem.Clone, not shared. Subscribers to this view's events
        ' are not carried over, so the Size assignment on the clone reaches no handlers.
        Dim newItem As New CView
        With newItem
            .Use = Use
            .Name = Name
            .ViewType = ViewType
            .Size = Size
            .TransparentColor = TransparentColor
            .BackColor = BackColor
            For Each viewItem As CViewItem In ViewItemList
                Dim clonedItem As CViewItem = viewItem.Clone
                .ViewItemList.Add(clonedItem)
                ' Wired to the clone's handler, not this view's, so a cloned item's updates reach
                ' only the clone's subscribers.
                AddHandler clonedItem.Updated, AddressOf newItem.viewItem_Updated
            Next
            .HtmlFilePath = HtmlFilePath
        End With
        Return newItem

    End Function

End Class
