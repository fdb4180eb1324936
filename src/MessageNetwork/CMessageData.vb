Namespace MessageNetwork
''' <summary>
''' ネットワークで送受信する1行のメッセージ ("clientName,vid,value")
''' </summary>
Public Class CMessageData

    Private mClientName As String
    Private mVid As String
    Private mValue As String

    Public Sub New(ByVal clientName As String, ByVal vid As String, ByVal value As String)
        mClientName = clientName
        mVid = vid
        mValue = value
    End Sub

    Public Sub New(ByVal receivedString As String)
        ' 値にはカンマが含まれることがあるため、3つ目以降はすべて値とする
        Dim fields() As String = receivedString.Split(New Char() {","c}, 3)
        mClientName = fields(0)
        ' Missing fields become empty instead of throwing, so "c1" gives an empty vid and value.
        mVid = If(fields.Length > 1, fields(1), "")
        mValue = If(fields.Length > 2, fields(2), "")
    End Sub

    Public ReadOnly Property Message() As String
        Get
            ' A parsed message joins back to the same text. A comma in the client name or vid
            ' would shift the fields on the next parse.
            Return String.Format("{0},{1},{2}", mClientName, mVid, mValue)
        End Get
    End Property

    Public ReadOnly Property ClientName() As String
        Get
            Return mClientName
        End Get
    End Property

    Public ReadOnly Property Vid() As String
        Get
            Return mVid
        End Get
    End Property

    Public ReadOnly Property Value() As String
        Get
            Return mValue
        End Get
    End Property

End Class
End Namespace
