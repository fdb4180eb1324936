' List entry of a selector that holds an ordered list of strings together with select-only and
' group-filter flags. The list object is never replaced: SetTextList refills it in place and
' raises TextListUpdated, and GetTextList hands out a copy. Clone builds the copy's list through
' those two methods.
Imports System.Text

Public Class CSelectorListItem
    Inherits CSelectorItem

#Region "イベント定義"
    Public Event TextListUpdated(ByVal sender As Object, ByVal e As System.EventArgs)

    Protected Overridable Sub OnTextListUpdated(ByVal e As System.EventArgs)
        RaiseEvent TextListUpdated(Me, e)
    End Sub
#End Region

#Region "メンバー変数宣言"
    Private mSelectOnly As Boolean = False
    Private mGroupFilterFlag As Boolean = False
    ''' <summary>
    ''' Created once and kept for the object's lifetime, so a reference taken from TextList stays
    ''' valid after SetTextList.
    ''' </summary>
    Private mTextList As List(Of String) = New List(Of String)
#End Region

#Region "プロパティ定義"
    ''' <summary>項目種別取得</summary>
    ''' <returns>項目種別</returns>
    Public Overrides ReadOnly Property ItemType() As ESelectorItemType
        Get
            Return ESelectorItemType.List
        End Get
    End Property

    ''' <summary>テキストリスト</summary>
    Public ReadOnly Property TextList() As List(Of String)
        Get
            ' Returns the live list; changes made through it do not raise TextListUpdated, which
            ' only SetTextList raises.
            Return mTextList
        End Get
    End Property

    ''' <summary>選択のみ有無</summary>
    Public Property SelectOnly() As Boolean
        Get
            Return mSelectOnly
        End Get
        Set(ByVal value As Boolean)
            mSelectOnly = value
        End Set
    End Property

    ''' <summary>グループフィルター有無</summary>
    Public Property GroupFilterFlag() As Boolean
        Get
            Return mGroupFilterFlag
        End Get
        Set(ByVal value As Boolean)
            mGroupFilterFlag = value
        End Set
    End Property
#End Region

    ''' <summary>初期化</summary>
    Public Sub New()
    End Sub

    ''' <summary>初期化</summary>
    Public Sub New(ByVal id As String, ByVal name As String)
        MyBase.New(id, name)
    End Sub

#Region "テキストリスト処理"
    ''' <summary>テキストリスト複製の取得</summary>
    ''' <returns>テキストリスト複製</returns>
    Public Function GetTextList() As List(Of String)
        ' Returns a new list with the same strings, so callers can change it without affecting
        ' this item.
        Dim stList As New List(Of String)

        For Each stText As String In mTextList
            stList.Add(stText)
        Next

        Return stList
    End Function

    ''' <summary>テキストリスト複製のセット</summary>
    ''' <param name="textList">テキストリスト複製</param>
    Public Sub SetTextList(ByVal textList As List(Of String))
        ' The clear comes first, so the argument must be a different list object; passing TextList
        ' itself leaves the list empty. The event fires once after the refill, even when the new
        ' list is empty.
        mTextList.Clear()
        For Each stText As String In textList
            mTextList.Add(stText)
        Next

        OnTextListUpdated(New System.EventArgs)
    End Sub
#End Region

    ''' <summary>複製作成</summary>
    ''' <returns>複製オブジェクト</returns>
    Public Overrides Function Clone() As CSelectorItem
        ' Builds the copy's list from GetTextList, so the two items share no list. SetTextList
        ' raises TextListUpdated on the copy before anyone can have subscribed to it.
        Dim stCopy As New CSelectorListItem

        With stCopy
            .Use = Me.Use
            .ID = Me.ID
            .Name = Me.Name
            .AutoHeight = Me.AutoHeight
            .Height = Me.Height

            ' 選択のみ有無
            .SelectOnly = mSelectOnly
            ' グループフィルター有無
            .GroupFilterFlag = mGroupFilterFlag

            ' テキストリスト
            .SetTextList(Me.GetTextList)
        End With

        Return stCopy
    End Function

    ''' <summary>文字列変換</summary>
    ''' <returns>文字列</returns>
    Public Overrides Function ToString() As String
        Dim stText As New StringBuilder
        Dim stMy As CSelectorItem = Me

        ' 使用フラグ
        stText.AppendLine(String.Format("Use={0}", stMy.Use))
        ' ID
        stText.AppendLine(String.Format("ID={0}", stMy.ID))
        ' 名称
        stText.AppendLine(String.Format("Name={0}", stMy.Name))
        ' 高さ自動調節有無
        stText.AppendLine(String.Format("AutoHeight={0}", stMy.AutoHeight))
        ' 高さ
        stText.AppendLine(String.Format("Height={0}", stMy.Height))

        ' 種別
        stText.AppendLine(String.Format("Type={0}", Me.ItemType.ToString))

        ' 選択のみ有無
        stText.AppendLine(String.Format("SelectOnly={0}", mSelectOnly))
        ' グループフィルター有無
        stText.AppendLine(String.Format("GroupFilterFlag={0}", mGroupFilterFlag))

        ' テキストリスト数
        Dim stTextCount As Integer = mTextList.Count
        ' Prints only how many strings the list holds, not their contents.
        stText.AppendLine(String.Format("TextList.Count={0}", stTextCount))

        Return stText.ToString
    End Function

End Class
