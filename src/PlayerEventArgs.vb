''' <summary>
''' Event data carrying the CPlayer that a PlayerAdded, PlayerRemoved or PlayerUpdated event refers
''' to; the constructor sets it and Player can replace it.
''' </summary>
Public Class PlayerEventArgs
    Inherits System.EventArgs

#Region "メンバー変数宣言"
    Private mPlayer As CPlayer
#End Region

#Region "プロパティ定義"
    ''' <summary>プレイダー取得</summary>
    Public Property Player() As CPlayer
        Get
            Return mPlayer
        End Get
        Set(ByVal value As CPlayer)
            mPlayer = value
        End Set
    End Property
#End Region

    ''' <summary>初期化</summary>
    Public Sub New(ByVal player As CPlayer)
        mPlayer = player
    End Sub
End Class
