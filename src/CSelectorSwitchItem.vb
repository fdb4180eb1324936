' Describes an on/off selector item: two color pairs set how it is drawn in each state, and a list
' holds its display texts. The list is one object owned by the item; TextList hands out that live
' list, GetTextList returns a separate copy, and SetTextList replaces the contents with the
' elements of the caller's list. Clone combines the last two so the new item gets its own list,
' and ToString reports how many texts there are rather than the texts themselves.
Imports System.Text

''' <summary>
''' スイッチ項目
''' </summary>
''' <remarks></remarks>
Public Class CSelectorSwitchItem
    Inherits CSelectorItem

    ''' <summary>
    ''' Defaults give a yellow background with black text when on, and a dark gray background with
    ''' black text when off.
    ''' </summary>
    Private mOnBackColor As Color = Color.Yellow
    Private mOnForeColor As Color = Color.Black
    Private mOffBackColor As Color = Color.DarkGray
    Private mOffForeColor As Color = Color.Black
    ''' <summary>
    ''' Created once with the item and not reassigned in this class; the methods below change only
    ''' its contents, so a reference obtained from TextList keeps pointing at this item's texts.
    ''' </summary>
    Private mTextList As New List(Of String)

    ''' <summary>
    ''' 項目の種類を返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns>項目の種類</returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ItemType() As CSelectorItem.ESelectorItemType
        Get
            Return CSelectorItem.ESelectorItemType.Switch
        End Get
    End Property

    ''' <summary>
    ''' Onの場合の背景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OnBackColor() As Color
        Get
            Return mOnBackColor
        End Get
        Set(value As Color)
            mOnBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Onの場合の前景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OnForeColor() As Color
        Get
            Return mOnForeColor
        End Get
        Set(value As Color)
            mOnForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Offの場合の背景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OffBackColor() As Color
        Get
            Return mOffBackColor
        End Get
        Set(value As Color)
            mOffBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Offの場合の前景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OffForeColor() As Color
        Get
            Return mOffForeColor
        End Get
        Set(value As Color)
            mOffForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' 表示テキストのコレクション
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TextList() As List(Of String)
        Get
            ' Returns the item's own list, so adding or removing through it changes this item
            ' directly.
            Return mTextList
        End Get
    End Property
    ''' <summary>
    ''' 表示テキストのコレクションのコピーを返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTextList() As List(Of String)
        ' Copies element by element; since strings are immutable, the result is fully independent
        ' of this item.
        Dim newList As New List(Of String)
        For Each s As String In mTextList
            newList.Add(s)
        Next
        Return newList
    End Function
    ''' <summary>
    ''' 表示テキストのコレクションをコピーします。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Sub SetTextList(ByVal textList As List(Of String))
        ' Clearing first means the list ends with exactly the caller's elements in the caller's
        ' order instead of having them appended to the old ones.
        mTextList.Clear()
        For Each s As String In textList
            mTextList.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' クローンを作成します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As CSelectorItem
        ' Copies the base settings, the four colors, which are value types, and the texts.
        Dim newItem As New CSelectorSwitchItem
        With newItem
            .Use = Use
            .ID = ID
            .Name = Name
            .AutoHeight = AutoHeight
            .Height = Height
            .OnBackColor = mOnBackColor
            .OnForeColor = mOnForeColor
            .OffBackColor = mOffBackColor
            .OffForeColor = mOffForeColor
            ' GetTextList copies this item's texts and SetTextList copies them again into the new
            ' item's own list, so the two items never share a list.
            .SetTextList(GetTextList)
        End With
        Return newItem
    End Function

    ''' <summary>
    ''' 文字列を返す。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Dim s As New StringBuilder
        s.AppendLine(String.Format("Use={0}", Use))
        s.AppendLine(String.Format("ID={0}", ID))
        s.AppendLine(String.Format("Name={0}", Name))
        s.AppendLine(String.Format("AutoHeight={0}", AutoHeight))
        s.AppendLine(String.Format("Height={0}", Height))
        s.AppendLine(String.Format("Type={0}", ItemType.ToString))
        ' Colors print through their own ToString, for example Color [Yellow] for the default on
        ' background.
        s.AppendLine(String.Format("OnBackColor={0}", mOnBackColor))
        s.AppendLine(String.Format("OnForeColor={0}", mOnForeColor))
        s.AppendLine(String.Format("OffBackColor={0}", mOffBackColor))
        s.AppendLine(String.Format("OffForeColor={0}", mOffForeColor))
        ' Only the count is written; with three texts this line reads TextList.Count=3.
        s.AppendLine(String.Format("TextList.Count={0}", mTextList.Count))

        Return s.ToString
    End Function

End Class
