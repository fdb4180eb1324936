' Carries a selector ID, an item ID and a group string as event data; all three are fixed in the
' constructor and are read-only afterwards, while ID is built from the first two on each read.
Option Strict On

''' <summary>グループに関連するイベントデータを提供します。</summary>
Public Class GroupEventArgs
    Inherits EventArgs

#Region "関連プロパティ"

    Private mSelectorID As String
    ''' <summary>
    ''' セレクタのIDとグループのIDを連結したIDを取得します。
    ''' </summary>
    ''' <value>セレクタのIDとグループのIDを "." で連結したID。</value>
    Public ReadOnly Property ID() As String
        Get
            ' Joins the two IDs with a dot on every read; for example selector "S1" and item "G2"
            ' give "S1.G2".
            Return Me.mSelectorID + "." + Me.mItemID
        End Get
    End Property

    ''' <summary>
    ''' セレクタのIDを取得します。
    ''' </summary>
    ''' <value>セレクタのID。</value>
    Public ReadOnly Property SelectorID() As String
        Get
            Return Me.mSelectorID
        End Get
    End Property

    Private mItemID As String
    ''' <summary>
    ''' グループのIDを取得します。
    ''' </summary>
    ''' <value>グループのID。</value>
    Public ReadOnly Property ItemID() As String
        Get
            Return Me.mItemID
        End Get
    End Property

    Private mGroup As String
    ''' <summary>
    ''' グループを取得します。
    ''' </summary>
    ''' <value>グループ。</value>
    Public ReadOnly Property Group() As String
        Get
            Return Me.mGroup
        End Get
    End Property

#End Region

    ''' <summary>
    ''' インスタンスを初期化します。
    ''' </summary>
    ''' <param name="selectorID">セレクタのID。</param>
    ''' <param name="itemID">詳細のID。</param>
    ''' <param name="group">グループ。</param>
    Public Sub New(ByVal selectorID As String, ByVal itemID As String, ByVal group As String)
        Me.mSelectorID = selectorID
        Me.mItemID = itemID
        Me.mGroup = group
    End Sub


End Class
