''' <summary>
''' Keeps one player's record: a name, a number, space-separated keyword and group strings, and
''' extra string data keyed by id. Setting Keywords or Groups rebuilds a parsed list, and setting No
''' rebuilds its text form, so these values must go through the properties to keep the lists and
''' text used by Data and CheckWord in step. Data reads and writes fields by id names taken from a
''' CPlayerItems, CheckWord filters players by group and typed word, and Update and Clone copy
''' records field by field.
''' </summary>
Public Class CPlayer

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal name As String)
        MyBase.New()
        mName = name
    End Sub

    Public Sub New(ByVal name As String, ByVal no As Integer)
        MyBase.New()
        mName = name
        Me.No = no
    End Sub

    Public Sub New(ByVal name As String, ByVal no As Integer, ByVal keywords As String)
        MyBase.New()
        mName = name
        Me.No = no
        Me.Keywords = keywords
    End Sub

    Private mName As String = ""
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Private mNo As Integer
    ''' <summary>
    ''' Text form of mNo used by Data and CheckWord; the "#" format writes zero as an empty string,
    ''' so number 0 reads back as "" through Data.
    ''' </summary>
    Private mNoText As String = ""
    Public Property No() As Integer
        Get
            Return mNo
        End Get
        Set(ByVal value As Integer)
            mNo = value
            mNoText = value.ToString("#")
        End Set
    End Property

    Private mKeywords As String = ""
    Public Property Keywords() As String
        Get
            Return mKeywords
        End Get
        Set(ByVal value As String)
            mKeywords = value
            ' The list is cleared, then refilled from parts split on single spaces, trimmed, with
            ' empty parts dropped, so " a  b " yields a and b.
            mKeywordList.Clear()
            For Each keyword In mKeywords.Split(" "c)
                Dim k As String = keyword.Trim
                If k.Length > 0 Then mKeywordList.Add(k)
            Next keyword
        End Set
    End Property
    Private mKeywordList As New List(Of String)
    ''' <summary>
    ''' Returns the internal list itself, so edits to it change what CheckWord matches but leave the
    ''' Keywords string unchanged.
    ''' </summary>
    Public ReadOnly Property KeywordList() As List(Of String)
        Get
            Return mKeywordList
        End Get
    End Property

    Private mGroups As String = ""
    Public Property Groups() As String
        Get
            Return mGroups
        End Get
        Set(ByVal value As String)
            mGroups = value
            mGroupList.Clear()
            For Each group In mGroups.Split(" "c)
                Dim g As String = group.Trim
                If g.Length > 0 Then mGroupList.Add(g)
            Next group
        End Set
    End Property
    Private mGroupList As New List(Of String)
    Public ReadOnly Property GroupList() As List(Of String)
        Get
            Return mGroupList
        End Get
    End Property

    Private mAdditionalDatas As New Dictionary(Of String, String)
    Public ReadOnly Property AdditionalDatas() As Dictionary(Of String, String)
        Get
            Return mAdditionalDatas
        End Get
    End Property
    ''' <summary>
    ''' Reading an unknown id gives "". Writing replaces an existing entry, or removes it when the
    ''' value is empty, and adds an unknown id with the value as given.
    ''' </summary>
    Public Property AdditionalData(ByVal id As String) As String
        Get
            If mAdditionalDatas.ContainsKey(id) Then
                Return mAdditionalDatas(id)
            Else
                Return ""
            End If
        End Get
        Set(value As String)
            If mAdditionalDatas.ContainsKey(id) Then
                If value.Length > 0 Then
                    mAdditionalDatas(id) = value
                Else
                    mAdditionalDatas.Remove(id)
                End If
            Else
                mAdditionalDatas.Add(id, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' An id is compared with the name, number, keywords and groups ids of playerItems in that
    ''' order, and any other id goes to AdditionalData; setting uses the properties so lists and
    ''' number text are rebuilt.
    ''' </summary>
    Default Public Property Data(ByVal playerItems As CPlayerItems, ByVal id As String) As String
        Get
            With playerItems
                Select Case id
                    Case .NameID
                        Return mName
                    Case .NoID
                        Return mNoText
                    Case .KeywordsID
                        Return mKeywords
                    Case .GroupsID
                        Return mGroups
                    Case Else
                        Return Me.AdditionalData(id)
                End Select
            End With
        End Get
        Set(value As String)
            With playerItems
                Select Case id
                    Case .NameID
                        Me.Name = value
                    Case .NoID
                        ' Text of 1 to 9 characters is parsed as an integer, falling back to Val's
                        ' leading number, so "12abc" gives 12 and "3.6" rounds to 4; a conversion
                        ' error, empty text or longer text gives 0.
                        Dim n As Integer = 0
                        Select Case value.Length
                            Case 1 To 9
                                If Not Integer.TryParse(value.ToLower, n) Then
                                    Try
                                        n = CInt(Val(value))
                                    Catch ex As Exception

                                    End Try
                                End If
                        End Select
                        Me.No = n
                    Case .KeywordsID
                        Me.Keywords = value
                    Case .GroupsID
                        Me.Groups = value
                    Case Else
                        Me.AdditionalData(id) = value
                End Select
            End With
        End Set
    End Property

    Public Shadows Event Updated(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Raises Updated with this player as sender and a new EventArgs, whatever arguments are passed
    ''' in.
    ''' </summary>
    Protected Overridable Sub OnUpdated(sender As Object, ByVal e As EventArgs)
        RaiseEvent Updated(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' True only if every non-empty value in groups equals one of the player's groups, with keys
    ''' ignored, and then the word is empty or matches at the start of the name, of any keyword, or
    ''' the number.
    ''' </summary>
    Public Function CheckWord(ByVal groups As Dictionary(Of String, String), _
                              ByVal word As String, ByVal compareInfo As System.Globalization.CompareInfo, _
                              ByVal compareOptions As System.Globalization.CompareOptions) As Boolean

        For Each groupItem In groups.Values
            If groupItem.Length > 0 Then
                Dim f As Boolean = False
                For Each group In mGroupList
                    If group = groupItem Then
                        f = True
                        Exit For
                    End If
                Next group
                If f = False Then Return False
            End If
        Next groupItem

        If word.Length > 0 Then

            If compareInfo.IndexOf(Me.mName, word, compareOptions) = 0 Then Return True

            For Each keyword In Me.mKeywordList
                If compareInfo.IndexOf(keyword, word, compareOptions) = 0 Then Return True
            Next keyword

            ' Only a positive number and numeric word are compared: the word is trimmed, made
            ' narrow and stripped of leading zeros, so "007" matches number 7.
            If Me.mNo > 0 AndAlso IsNumeric(word) Then
                Dim w As String = Strings.StrConv(word.ToLower.Trim, VbStrConv.Narrow).Trim.TrimStart("0"c)
                If Me.mNoText = w Then Return True
            End If

            Return False

        Else
            Return True     '指定なし
        End If

    End Function

    ''' <summary>
    ''' Copies every field through the setters, replaces rather than merges the additional data,
    ''' then raises Updated once.
    ''' </summary>
    Public Sub Update(ByVal player As CPlayer)

        With player
            Me.Name = .Name
            Me.No = .No
            Me.Keywords = .Keywords
            Me.Groups = .Groups

            Me.AdditionalDatas.Clear()
            For Each data As KeyValuePair(Of String, String) In .AdditionalDatas
                Me.AdditionalDatas.Add(data.Key, data.Value)
            Next data

        End With

        Update()

    End Sub

    Public Sub Update()

        OnUpdated(Me, New EventArgs)

    End Sub

    ''' <summary>
    ''' The copy gets new lists and a new dictionary filled through the setters; no handlers are
    ''' carried over and no event is raised.
    ''' </summary>
    Public Function Clone() As CPlayer

        Dim p As New CPlayer

        With p
            .Name = Me.Name
            .No = Me.No
            .Keywords = Me.Keywords
            .Groups = Me.Groups
            For Each data As KeyValuePair(Of String, String) In Me.AdditionalDatas
                .AdditionalData(data.Key) = data.Value
            Next data
        End With

        Return p

    End Function

    ''' <summary>
    ''' One key=value line per field, with No as its plain number so 0 shows as 0, then one line per
    ''' additional data entry.
    ''' </summary>
    Public Overrides Function ToString() As String

        Dim sb As New System.Text.StringBuilder

        sb.AppendLine(String.Format("Name={0}", Me.mName))
        sb.AppendLine(String.Format("No={0}", Me.mNo))
        sb.AppendLine(String.Format("Keywords={0}", Me.mKeywords))
        sb.AppendLine(String.Format("Groups={0}", Me.mGroups))

        For Each data As KeyValuePair(Of String, String) In Me.mAdditionalDatas
            sb.AppendLine(String.Format("{0}={1}", data.Key, data.Value))
        Next data

        Return sb.ToString

    End Function

End Class
