' Describes one selector: a use flag, an ID, a display name, a width with its sizing type, and an
' ordered list of CSelectorItem entries. Clone produces an independent copy by cloning each item
' through its own type's Clone. The two shared helpers convert between EWidthType and text.
' GetWidthType parses enum member names, while GetWidthTypeText returns Japanese display labels,
' so GetWidthType does not accept those labels back.
Imports System.Text

Public Class CSelector

#Region "列挙体宣言"
    ''' <summary>幅種別</summary>
    Public Enum EWidthType
        ''' <summary>絶対サイズ</summary>
        Absolute
        ''' <summary>相対サイズ</summary>
        Relative
    End Enum
#End Region

#Region "メンバー変数宣言"
    Private mUse As Boolean = True
    Private mID As String = ""
    Private mName As String = ""
    ''' <summary>
    ''' A new selector starts with width 100 and WidthType Relative.
    ''' </summary>
    Private mWidth As Integer = 100
    Private mWidthType As EWidthType = EWidthType.Relative
    ''' <summary>
    ''' Created empty so that callers and Clone can add items to it directly.
    ''' </summary>
    Private mSelectorItemList As List(Of CSelectorItem) = New List(Of CSelectorItem)
#End Region

#Region "プロパティ定義"
    ''' <summary>使用フラグ</summary>
    Public Property Use() As Boolean
        Get
            Return mUse
        End Get
        Set(ByVal value As Boolean)
            mUse = value
        End Set
    End Property

    ''' <summary>ID</summary>
    Public Property ID() As String
        Get
            Return mID
        End Get
        Set(ByVal value As String)
            mID = value
        End Set
    End Property

    ''' <summary>名称</summary>
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    ''' <summary>幅</summary>
    Public Property Width() As Integer
        Get
            Return mWidth
        End Get
        Set(ByVal value As Integer)
            mWidth = value
        End Set
    End Property

    ''' <summary>幅種別</summary>
    Public Property WidthType() As EWidthType
        Get
            Return mWidthType
        End Get
        Set(ByVal value As EWidthType)
            mWidthType = value
        End Set
    End Property

    ''' <summary>項目リスト</summary>
    Public Property SelectorItemList() As List(Of CSelectorItem)
        Get
            Return mSelectorItemList
        End Get
        Set(ByVal value As List(Of CSelectorItem))
            ' The getter hands out the live list and the setter stores the given list by
            ' reference, so the selector and the caller then share one list.
            mSelectorItemList = value
        End Set
    End Property
#End Region

    ''' <summary>初期化</summary>
    Public Sub New()
    End Sub

    ''' <summary>初期化</summary>
    Public Sub New(ByVal id As String, ByVal name As String)
        mID = id
        mName = name
    End Sub

    ''' <summary>複製作成</summary>
    ''' <returns>複製オブジェクト</returns>
    Public Function Clone() As CSelector
        Dim stCopy As New CSelector

        With stCopy
            .Use = mUse
            .ID = mID
            .Name = mName
            .Width = mWidth
            .WidthType = mWidthType

            ' Each item is cloned through its subclass's Clone, so the copy gets items of the same
            ' concrete types and shares no list or item with this selector.
            For Each stItem As CSelectorItem In mSelectorItemList
                .SelectorItemList.Add(stItem.Clone)
            Next
        End With

        Return stCopy
    End Function

    ''' <summary>文字列変換</summary>
    ''' <returns>文字列</returns>
    Public Overrides Function ToString() As String
        ' Lists the scalar fields and only the item count, one "Name=value" line each.
        Dim stText As New StringBuilder

        ' 使用フラグ
        stText.AppendLine(String.Format("Use={0}", mUse))
        ' ID
        stText.AppendLine(String.Format("ID={0}", mID))
        ' 名称
        stText.AppendLine(String.Format("Name={0}", mName))
        ' 幅
        stText.AppendLine(String.Format("Width={0}", mWidth))
        ' 幅種別
        stText.AppendLine(String.Format("WidthType={0}", mWidthType))
        ' 項目リスト数
        stText.AppendLine(String.Format("SelectorItemList.Count={0}", mSelectorItemList.Count))

        Return stText.ToString
    End Function

    ''' <summary>幅種別文字列から幅種別取得</summary>
    ''' <param name="typeText">幅種別文字列</param>
    ''' <param name="defaultType">既定の幅種別</param>
    ''' <returns>幅種別</returns>
    Public Shared Function GetWidthType(ByVal typeText As String, _
                                        ByVal defaultType As EWidthType) As EWidthType
        Try
            ' Enum.IsDefined with a string checks member names case-sensitively. "Absolute"
            ' parses, but "absolute" or "0" returns defaultType; a Nothing argument throws inside
            ' the Try and also ends in defaultType.
            If ([Enum].IsDefined(GetType(EWidthType), typeText) = True) Then
                Return CType([Enum].Parse(GetType(EWidthType), typeText), EWidthType)
            End If
        Catch ex As Exception
        End Try
        Return defaultType
    End Function

    ''' <summary>幅種別からの幅種別文字列取得</summary>
    ''' <param name="widthType">幅種別</param>
    ''' <returns>幅種別文字列</returns>
    Public Shared Function GetWidthTypeText(ByVal widthType As EWidthType) As String
        Select Case widthType
            Case EWidthType.Absolute
                Return "絶対サイズ"
            Case EWidthType.Relative
                Return "相対サイズ"
            ' Reached only for values outside the enum, such as CType(5, EWidthType), which give
            ' an empty string.
            Case Else
                Return ""
        End Select
    End Function

End Class
