''' <summary>
''' Holds the id names CPlayer.Data uses to find a player's name, number, keywords and groups,
''' defaulting to Name, Number, Keywords and Groups, plus extra ids that fall through to a player's
''' additional data. GetItemIDList and IDExists expose this set of ids, while Update and Clone copy
''' it and ToString lists it.
''' </summary>
Public Class CPlayerItems

    Public Sub New()

    End Sub

    Private mNameID As String = "Name"
    Public Property NameID() As String
        Get
            Return mNameID
        End Get
        Set(ByVal value As String)
            mNameID = value
        End Set
    End Property

    Private mNoID As String = "Number"
    Public Property NoID() As String
        Get
            Return mNoID
        End Get
        Set(ByVal value As String)
            mNoID = value
        End Set
    End Property

    Private mKeywordsID As String = "Keywords"
    Public Property KeywordsID() As String
        Get
            Return mKeywordsID
        End Get
        Set(ByVal value As String)
            mKeywordsID = value
        End Set
    End Property

    Private mGroupsID As String = "Groups"
    Public Property GroupsID() As String
        Get
            Return mGroupsID
        End Get
        Set(ByVal value As String)
            mGroupsID = value
        End Set
    End Property

    Private mAdditionalIDList As New List(Of String)
    ''' <summary>
    ''' The setter keeps the given list object itself, so later changes made through that list show
    ''' up here.
    ''' </summary>
    Public Property AdditionalIDList() As List(Of String)
        Get
            Return mAdditionalIDList
        End Get
        Set(ByVal value As List(Of String))
            mAdditionalIDList = value
        End Set
    End Property

    ''' <summary>
    ''' Ids come out in fixed order, name, number, keywords, groups, then the extras, with empty
    ''' ones left out and duplicates kept.
    ''' </summary>
    Public Function GetItemIDList() As List(Of String)
        Dim id As String
        Dim idList As New List(Of String)

        If mNameID.Length > 0 Then idList.Add(mNameID)
        If mNoID.Length > 0 Then idList.Add(mNoID)
        If mKeywordsID.Length > 0 Then idList.Add(mKeywordsID)
        If mGroupsID.Length > 0 Then idList.Add(mGroupsID)

        For Each id In Me.mAdditionalIDList
            If id.Length > 0 Then idList.Add(id)
        Next id

        Return idList

    End Function

    ''' <summary>
    ''' Compares id with each fixed name and then each extra id, returning True on the first equal
    ''' one.
    ''' </summary>
    Public Function IDExists(ByVal id As String) As Boolean

        If mNameID = id Then Return True
        If mNoID = id Then Return True
        If mKeywordsID = id Then Return True
        If mGroupsID = id Then Return True

        Return mAdditionalIDList.Exists( _
            Function(s As String) s = id)

    End Function

    Public Shadows Event Updated(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Raises Updated with this instance as sender regardless of the arguments passed.
    ''' </summary>
    Protected Overridable Sub OnUpdated(sender As Object, ByVal e As EventArgs)
        RaiseEvent Updated(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Copies the names, and the extra ids into this instance's own list, so the two lists stay
    ''' separate afterwards, then raises Updated.
    ''' </summary>
    Public Sub Update(ByVal playerItems As CPlayerItems)

        With playerItems
            mNameID = .NameID
            mNoID = .NoID
            mKeywordsID = .KeywordsID
            mGroupsID = .GroupsID

            mAdditionalIDList.Clear()
            For Each id In .AdditionalIDList
                mAdditionalIDList.Add(id)
            Next id

        End With

        Update()

    End Sub

    Public Sub Update()
        OnUpdated(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' The copy gets its own extra id list; no event is raised.
    ''' </summary>
    Public Function Clone() As CPlayerItems

        Dim p As New CPlayerItems

        With p
            .NameID = mNameID
            .NoID = mNoID
            .KeywordsID = mKeywordsID
            .GroupsID = mGroupsID

            For Each id In mAdditionalIDList
                .AdditionalIDList.Add(id)
            Next id
        End With

        Return p

    End Function

    ''' <summary>
    ''' Extra ids are numbered from 1, so the first is written as AdditionalID1.
    ''' </summary>
    Public Overrides Function ToString() As String

        Dim sb As New System.Text.StringBuilder
        Dim n As Integer
        Dim id As String
        Dim i As Integer

        sb.AppendLine(String.Format("NameID={0}", Me.mNameID))
        sb.AppendLine(String.Format("NoID={0}", Me.mNoID))
        sb.AppendLine(String.Format("KeywordsID={0}", Me.mKeywordsID))
        sb.AppendLine(String.Format("GroupsID={0}", Me.mGroupsID))

        n = Me.mAdditionalIDList.Count
        For i = 0 To n - 1
            id = Me.mAdditionalIDList(i)
            sb.AppendLine(String.Format("AdditionalID{0}={1}", i + 1, id))
        Next i

        Return sb.ToString

    End Function

End Class
