' Label entry of a selector that adds display text, background and text colours, and a height type
' to the base item fields. Clone copies the base fields through their properties and then its own
' fields. ToString prints the same base lines as CSelectorItem, followed by the label fields.
Imports System.Text

Public Class CSelectorLabelItem
    Inherits CSelectorItem

#Region "メンバー変数宣言"
    Private mText As String = ""
    ''' <summary>
    ''' A new label has white text on a gray background.
    ''' </summary>
    Private mBackColor As Color = Color.Gray
    Private mForeColor As Color = Color.White
    ''' <summary>
    ''' Holds an ESelectorItemType that starts at Label; this class only copies and prints it.
    ''' </summary>
    Private mHeightType As ESelectorItemType = ESelectorItemType.Label
#End Region

#Region "プロパティ定義"
    ''' <summary>項目種別取得</summary>
    ''' <returns>項目種別</returns>
    Public Overrides ReadOnly Property ItemType() As ESelectorItemType
        Get
            ' Always Label, whatever HeightType holds.
            Return ESelectorItemType.Label
        End Get
    End Property

    ''' <summary>テキスト</summary>
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
        End Set
    End Property

    ''' <summary>背景色</summary>
    Public Property BackColor() As Color
        Get
            Return mBackColor
        End Get
        Set(ByVal value As Color)
            mBackColor = value
        End Set
    End Property

    ''' <summary>文字色</summary>
    Public Property ForeColor() As Color
        Get
            Return mForeColor
        End Get
        Set(ByVal value As Color)
            mForeColor = value
        End Set
    End Property

    ''' <summary>高さ種別</summary>
    Public Property HeightType() As ESelectorItemType
        Get
            Return mHeightType
        End Get
        Set(ByVal value As ESelectorItemType)
            mHeightType = value
        End Set
    End Property

#End Region

    ''' <summary>初期化</summary>
    Public Sub New()
    End Sub

    ''' <summary>初期化</summary>
    Public Sub New(ByVal id As String, ByVal name As String)
        ' Passes ID and name to the base; text, colours and HeightType keep their defaults.
        MyBase.New(id, name)
    End Sub

    ''' <summary>複製作成</summary>
    ''' <returns>複製オブジェクト</returns>
    Public Overrides Function Clone() As CSelectorItem
        Dim stCopy As New CSelectorLabelItem

        With stCopy
            .Use = Me.Use
            .ID = Me.ID
            .Name = Me.Name
            .AutoHeight = Me.AutoHeight
            .Height = Me.Height

            .Text = mText
            ' Color is a structure, so the copy gets its own colour values rather than a shared
            ' reference.
            .BackColor = mBackColor
            .ForeColor = mForeColor
            .HeightType = mHeightType
        End With

        Return stCopy
    End Function

    ''' <summary>文字列変換</summary>
    ''' <returns>文字列</returns>
    Public Overrides Function ToString() As String
        Dim stText As New StringBuilder
        ' Reads the shared fields through a CSelectorItem reference. Those properties are not
        ' overridable, so the values are the same as when read on Me.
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

        ' テキストリスト
        stText.AppendLine(String.Format("Text={0}", mText))
        ' 背景色
        stText.AppendLine(String.Format("BackColor={0}", mBackColor.ToString))
        ' 文字色
        stText.AppendLine(String.Format("ForeColor={0}", mForeColor.ToString))
        ' 高さ種別
        stText.AppendLine(String.Format("HeightItemType={0}", mHeightType.ToString))

        Return stText.ToString
    End Function

End Class
