''' <summary>
''' Read-only pairing of a Selector with an item ID and a Vid string. The constructor sets all three
''' values, which are then exposed only through read-only properties. It stores them exactly as
''' given, with no checks, and nothing in the class changes them afterwards.
''' </summary>
Public Class CSelectorAndItemID

#Region "メンバー変数宣言"
    Private mVid As String
    Private mSelector As Selector
    Private mItemID As String
#End Region

#Region "プロパティ定義"
    ''' <summary>項目ID取得</summary>
    ''' <returns>項目ID</returns>
    Public ReadOnly Property Vid() As String
        Get
            Return mVid
        End Get
    End Property

    ''' <summary>スイッチャー項目取得</summary>
    ''' <returns>スイッチャー項目</returns>
    Public ReadOnly Property Selector() As Selector
        Get
            Return mSelector
        End Get
    End Property

    ''' <summary>項目ID取得</summary>
    ''' <returns>項目ID</returns>
    Public ReadOnly Property ItemID() As String
        Get
            Return mItemID
        End Get
    End Property
#End Region

    ''' <summary>初期化</summary>
    Public Sub New(ByVal vid As String, _
                   ByVal selector As Selector, _
                   ByVal itemID As String)

        mVid = vid
        mSelector = selector
        mItemID = itemID
    End Sub

End Class
