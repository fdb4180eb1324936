' Abstract base for the entries inside a selector, holding the fields every entry shares: use
' flag, ID, name and height settings. Each subclass supplies ItemType, which ToString reports, and
' Clone, which has to copy these base fields as well as the subclass's own. GetSelectorItemType
' turns an enum member name back into an ESelectorItemType and falls back to a given default.
Imports System.Text

Public MustInherit Class CSelectorItem

#Region "列挙体宣言"
    ''' <summary>項目種別</summary>
    Public Enum ESelectorItemType
        ''' <summary>ラベル</summary>
        Label
        ''' <summary>スイッチ</summary>
        [Switch]
        ''' <summary>リスト</summary>
        List
        ''' <summary>数字</summary>
        Number
        ''' <summary>テキスト</summary>
        Text
        ''' <summary>テキストファイル</summary>
        TextFile
    End Enum
#End Region

#Region "メンバー変数宣言"
    Private mUse As Boolean = True
    Private mID As String = ""
    Private mName As String = ""
    Private mAutoHeight As Boolean = True
    ''' <summary>
    ''' New items start with AutoHeight on and Height 28.
    ''' </summary>
    Private mHeight As Integer = 28
#End Region

#Region "プロパティ定義"
    ''' <summary>項目種別取得(MustInhetitに包含されるオブジェクトで実装する)</summary>
    ''' <returns>項目種別</returns>
    Public MustOverride ReadOnly Property ItemType() As ESelectorItemType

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

    ''' <summary>高さ自動調節有無</summary>
    Public Property AutoHeight() As Boolean
        Get
            Return mAutoHeight
        End Get
        Set(ByVal value As Boolean)
            mAutoHeight = value
        End Set
    End Property

    ''' <summary>高さ</summary>
    Public Property Height() As Integer
        Get
            Return mHeight
        End Get
        Set(ByVal value As Integer)
            mHeight = value
        End Set
    End Property
#End Region

    ''' <summary>初期化</summary>
    Public Sub New()
    End Sub

    ''' <summary>初期化</summary>
    Public Sub New(ByVal id As String, ByVal name As String)
        ' Sets only ID and name; every other field keeps its default.
        mID = id
        mName = name
    End Sub

    ''' <summary>複製作成(MustInhetitに包含されるオブジェクトで実装する)</summary>
    ''' <returns>複製オブジェクト</returns>
    Public MustOverride Function Clone() As CSelectorItem

    ''' <summary>文字列変換</summary>
    ''' <returns>文字列</returns>
    Public Overrides Function ToString() As String
        ' The last line comes from the subclass's ItemType, e.g. "Type=Label". The label and list
        ' subclasses in this code build these lines again rather than calling this method.
        Dim stText As New StringBuilder

        ' 使用フラグ
        stText.AppendLine(String.Format("Use={0}", mUse))
        ' ID
        stText.AppendLine(String.Format("ID={0}", mID))
        ' 名称
        stText.AppendLine(String.Format("Name={0}", mName))
        ' 高さ自動調節有無
        stText.AppendLine(String.Format("AutoHeight={0}", mAutoHeight))
        ' 高さ
        stText.AppendLine(String.Format("Height={0}", mHeight))

        ' 種別
        stText.AppendLine(String.Format("Type={0}", Me.ItemType.ToString))

        Return stText.ToString
    End Function

    ''' <summary>項目種別文字列から項目種別取得</summary>
    ''' <param name="typeText">種別文字列</param>
    ''' <param name="defaultType">既定の項目種別</param>
    ''' <returns>項目種別</returns>
    Public Shared Function GetSelectorItemType(ByVal typeText As String, _
                                                ByVal defaultType As ESelectorItemType) As ESelectorItemType
        Try
            ' Same rule as CSelector.GetWidthType: only exact, case-sensitive member names such as
            ' "TextFile" or "Switch" parse, and anything else, including Nothing, returns
            ' defaultType.
            If ([Enum].IsDefined(GetType(ESelectorItemType), typeText) = True) Then
                Return CType([Enum].Parse(GetType(ESelectorItemType), typeText), ESelectorItemType)
            End If
        Catch ex As Exception
        End Try
        Return defaultType
    End Function

End Class
