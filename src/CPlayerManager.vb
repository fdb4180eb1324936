' Keeps an ordered list of CPlayer objects together with the CPlayerItems that defines their item
' IDs, and reports changes through events. Single adds and removes raise PlayerAdded or
' PlayerRemoved. Bulk replacement through SetPlayerList, ClearPlayerList, LoadFile or Update
' suppresses the per-player events and raises one PlayerListUpdated at the end. While a player is
' in the list its Updated event is hooked, so its changes are raised again as PlayerUpdated;
' AddPlayer adds the hook and RemovePlayer removes it, so players must enter and leave through
' these methods. LoadFile and SaveFile move players to and from a comma-separated text file whose
' columns follow the item ID list, with commas inside values escaped as character references.
Imports System.IO
Imports System.Text

Public Class CPlayerManager
#Region "イベント定義"
    ''' <summary>
    ''' PlayerListUpdated carries no player because it signals a wholesale change of the list; the
    ''' other three events carry the affected player in PlayerEventArgs.
    ''' </summary>
    Public Event PlayerListUpdated(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event PlayerAdded(ByVal sender As Object, ByVal e As PlayerEventArgs)
    Public Event PlayerRemoved(ByVal sender As Object, ByVal e As PlayerEventArgs)
    Public Event PlayerUpdated(ByVal sender As Object, ByVal e As PlayerEventArgs)

    Protected Overridable Sub OnPlayerListUpdated(ByVal e As System.EventArgs)
        RaiseEvent PlayerListUpdated(Me, e)
    End Sub

    Protected Overridable Sub OnPlayerAdded(ByVal e As PlayerEventArgs)
        RaiseEvent PlayerAdded(Me, e)
    End Sub

    Protected Overridable Sub OnPlayerRemoved(ByVal e As PlayerEventArgs)
        RaiseEvent PlayerRemoved(Me, e)
    End Sub

    Protected Overridable Sub OnPlayerUpdated(ByVal e As PlayerEventArgs)
        RaiseEvent PlayerUpdated(Me, e)
    End Sub
#End Region

#Region "メンバー変数宣言"
    ''' <summary>
    ''' Held by reference and replaced by the constructor, SetPlayerItems or Update; CreatePlayer
    ''' and GetDataLine pass it to CPlayer's indexer with each item ID.
    ''' </summary>
    Private mPlayerItems As CPlayerItems = New CPlayerItems
    ''' <summary>
    ''' Insertion order is the order seen by GetPlayerList, SaveFile and the first-match lookups of
    ''' the indexers; only ClearPlayerList and GetPlayerList take its lock.
    ''' </summary>
    Private mPlayerList As List(Of CPlayer) = New List(Of CPlayer)
#End Region

#Region "プロパティ定義"
    ''' <summary>プレイヤー項目の取得</summary>
    ''' <returns>プレイヤー項目</returns>
    Public ReadOnly Property PlayerItems() As CPlayerItems
        Get
            Return mPlayerItems
        End Get
    End Property

    ''' <summary>プレイヤーの取得(No指定)</summary>
    ''' <param name="playerNo">プレイヤーNo</param>
    ''' <returns>プレイヤー</returns>
    Default Public ReadOnly Property Player(ByVal playerNo As Integer) As CPlayer
        Get
            ' Linear search that returns the first player whose No matches, or Nothing when none
            ' does; duplicate numbers are not prevented, so a later duplicate is never returned
            ' here.
            Return mPlayerList.Find(Function(p) p.No = playerNo)
        End Get
    End Property

    ''' <summary>プレイヤーの取得(名前指定)</summary>
    ''' <param name="playerName">プレイヤー名</param>
    ''' <returns>プレイヤー</returns>
    Default Public ReadOnly Property Player(ByVal playerName As String) As CPlayer
        Get
            ' Same first-match search by Name; returns Nothing when no player has that name.
            Return mPlayerList.Find(Function(p) p.Name = playerName)
        End Get
    End Property

    ''' <summary>プレイヤー数</summary>
    ''' <returns>プレイヤー数</returns>
    Public ReadOnly Property PlayerCount() As Integer
        Get
            Return mPlayerList.Count
        End Get
    End Property
#End Region

    ''' <summary>初期化</summary>
    Public Sub New(ByVal playerItems As CPlayerItems)
        ' Replaces the default CPlayerItems from the field initializer before any other member can
        ' read it.
        mPlayerItems = playerItems
        Initialize()
    End Sub

    ''' <summary>初期化</summary>
    Private Sub Initialize()
    End Sub

    ''' <summary>指定されたプレイヤーが存在するかどうかを調べる</summary>
    Public Function PlayerExists(ByVal player As CPlayer) As Boolean
        ' Compares by reference with Is, so a clone of a listed player counts as absent.
        Return mPlayerList.Exists(Function(p) p Is player)
    End Function

    ''' <summary>プレイヤーの追加</summary>
    Public Overridable Sub AddPlayer(ByVal player As CPlayer)
        ' Always raises PlayerAdded. Duplicates are not checked: adding the same player twice
        ' lists it twice and hooks Updated twice, so each of its changes then raises PlayerUpdated
        ' twice.
        AddPlayer(player, True)
    End Sub

    ''' <summary>プレイヤーの追加</summary>
    Private Sub AddPlayer(ByVal player As CPlayer, ByVal raiseEventFlag As Boolean)
        ' プレイヤーの追加
        mPlayerList.Add(player)

        ' イベント関連付け
        AddHandler player.Updated, AddressOf Player_Updated

        ' プレイヤーの追加イベントの発生
        If (raiseEventFlag = True) Then
            ' Raised only after the player is listed and hooked, so handlers already see it
            ' through GetPlayerList and PlayerCount.
            OnPlayerAdded(New PlayerEventArgs(player))
        End If
    End Sub

    ''' <summary>プレイヤーの削除</summary>
    Public Overridable Function RemovePlayer(ByVal player As CPlayer) As Boolean
        ' Returns False and raises nothing when the player is not listed; List.Remove takes out
        ' only the first matching entry.
        Return RemovePlayer(player, True)
    End Function

    ''' <summary>プレイヤーの削除</summary>
    Private Function RemovePlayer(ByVal player As CPlayer, ByVal raiseEventFlag As Boolean) As Boolean
        ' プレイヤーの削除
        Dim stResult As Boolean = mPlayerList.Remove(player)

        ' プレイヤーの削除イベントの発生
        If (stResult = True) Then
            ' イベント関連付け解除
            RemoveHandler player.Updated, AddressOf Player_Updated

            ' The handler is detached before PlayerRemoved is raised, so later changes to a
            ' removed player no longer produce PlayerUpdated.
            If (raiseEventFlag = True) Then
                OnPlayerRemoved(New PlayerEventArgs(player))
            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>プレイヤーリストクリア</summary>
    Public Overridable Sub ClearPlayerList()
        ClearPlayerList(True)
    End Sub

    ''' <summary>プレイヤーリストクリア</summary>
    Private Sub ClearPlayerList(ByVal raiseEventFlag As Boolean)
        ' プレイヤーリストのクリア
        SyncLock mPlayerList
            ' Removes index 0 until the list is empty, going through RemovePlayer so that every
            ' Updated handler is detached; PlayerRemoved is suppressed for each player. On an
            ' already empty list only PlayerListUpdated is raised.
            Do While (mPlayerList.Count > 0)
                Me.RemovePlayer(mPlayerList(0), False)
            Loop
        End SyncLock

        ' プレイヤーリスト更新イベントの発生
        If (raiseEventFlag = True) Then
            OnPlayerListUpdated(New System.EventArgs)
        End If
    End Sub

    ''' <summary>プレイヤーリストの取得</summary>
    ''' <returns>プレイヤーリスト</returns>
    Public Function GetPlayerList() As List(Of CPlayer)
        ' Builds a new list of the same CPlayer objects under the lock. Callers can reorder or
        ' shrink it without touching the manager, but edits to the players themselves are shared.
        Dim stList As New List(Of CPlayer)

        SyncLock mPlayerList
            For Each stPlayer As CPlayer In mPlayerList
                stList.Add(stPlayer)
            Next
        End SyncLock

        Return stList
    End Function

    ''' <summary>プレイヤーのグループリストの取得</summary>
    ''' <returns>プレイヤーリスト</returns>
    Public Function GetGroupList() As List(Of String)
        ' The result starts with an empty entry, followed by each non-empty group name in order of
        ' first appearance. Example: players with groups {"A","B"} and {"B","","C"} give
        ' {"","A","B","C"}.
        Dim stList As New List(Of String)

        ' 空白項目追加
        stList.Add("")

        ' プレイヤーIDに対するループ
        For Each stPlayer As CPlayer In Me.GetPlayerList
            Dim stGroupList As List(Of String) = stPlayer.GroupList
            For Each stGroup As String In stGroupList

                ' Skips empty names and repeats; Contains is a linear search, so the cost grows
                ' with the number of players times the number of groups.
                If (stGroup.Length > 0) AndAlso _
                    (stList.Contains(stGroup) = False) Then

                    stList.Add(stGroup)
                End If
            Next
        Next

        ' リスト返信
        Return stList
    End Function

    ''' <summary>プレイヤー項目のセット</summary>
    Public Sub SetPlayerItems(ByVal playerItems As CPlayerItems)
        ' Only swaps the reference; the players and the list stay as they are and no event is
        ' raised.
        mPlayerItems = playerItems
    End Sub

    ''' <summary>プレイヤーリストのセット</summary>
    Public Sub SetPlayerList(ByVal playerList As List(Of CPlayer))
        ' プレイヤーリストのクリア
        Me.ClearPlayerList(False)

        ' プレイヤーの追加
        For Each stPlayer As CPlayer In playerList
            ' Adds the elements in the given order with PlayerAdded suppressed; the argument list
            ' itself is not kept, so later changes to it have no effect here.
            Me.AddPlayer(stPlayer, False)
        Next

        ' プレイヤーリスト更新イベントの発生
        OnPlayerListUpdated(New System.EventArgs)
    End Sub

    ''' <summary>プレイヤー情報変更イベントの関連付け</summary>
    Private Sub Player_Updated(ByVal sender As Object, ByVal e As EventArgs)
        ' プレイヤー情報変更イベントの発生
        OnPlayerUpdated(New PlayerEventArgs(CType(sender, CPlayer)))
    End Sub

    ''' <summary>更新</summary>
    Public Sub Update(ByVal playerManager As CPlayerManager)
        ' Adopts the other manager's CPlayerItems reference and its player objects themselves, not
        ' copies, so afterwards both managers list and hook the same CPlayer instances; Clone
        ' gives independent players. Raises one PlayerListUpdated.
        With playerManager
            mPlayerItems = .PlayerItems
            SetPlayerList(.GetPlayerList)
        End With
    End Sub

    ''' <summary>複製作成</summary>
    ''' <returns>複製オブジェクト</returns>
    Public Function Clone() As CPlayerManager
        ' The copy shares this manager's CPlayerItems but gets a clone of each player, so edits to
        ' the copy's players do not reach this manager. The PlayerListUpdated that SetPlayerList
        ' raises on the copy has no subscribers, because the object has not been returned yet.
        Dim stCopy As New CPlayerManager(mPlayerItems)

        With stCopy
            Dim stPlayerList As New List(Of CPlayer)
            For Each stPlayer As CPlayer In Me.GetPlayerList
                stPlayerList.Add(stPlayer.Clone)
            Next
            .SetPlayerList(stPlayerList)
        End With
        Return stCopy
    End Function

    ''' <summary>文字列変換</summary>
    ''' <returns>文字列</returns>
    Public Overrides Function ToString() As String
        ' Reports only the count, e.g. "PlayerCount=3" followed by a line break.
        Dim stText As New StringBuilder

        ' プレイヤー数
        stText.AppendLine(String.Format("PlayerCount={0}", mPlayerList.Count))

        Return stText.ToString
    End Function

    ''' <summary>プレイヤーファイル読み込み</summary>
    Public Sub LoadFile(ByVal filePath As String, _
                        ByVal encoding As Encoding)

        ' ファイル存在の確認
        If (filePath.Length = 0) OrElse _
            (My.Computer.FileSystem.FileExists(filePath) = False) Then

            ' An empty path or a missing file leaves the current list unchanged and raises no
            ' event.
            Exit Sub
        End If

        ' 読み込んだプレイヤーリスト
        Dim stPlayerList As New List(Of CPlayer)

        ' ファイル読み込み
        Using stReader As New StreamReader(filePath, encoding)

            ' プレイヤー項目IDリスト(ヘッダー行が未定義の場合のため、初期値としても設定しておく)
            Dim stItemIDList As List(Of String) = mPlayerItems.GetItemIDList()

            ' 先頭行は見出し行として扱う
            If (stReader.EndOfStream = False) Then
                ' 先頭行の読み込み
                Dim stLineText As String = stReader.ReadLine
                ' A plain split is enough because SaveFile escapes commas inside values as
                ' "&#44;".
                Dim stLineTextItems() As String = stLineText.Split(New Char() {","c})

                ' 読み込んだ先頭行の内容を見て、見出し行かどうか判断

                ' プレイヤーNoヘッダー文字列
                Dim stNoHeader As String = mPlayerItems.NameID
                ' The first line counts as a header when any of its raw, untrimmed fields equals
                ' NameID exactly. Its fields then become the column-to-item-ID map, so a file may
                ' list its columns in any order. Otherwise the current item ID order is kept and
                ' the line is read as data.
                Dim stHeaderFoundFlag As Boolean = False
                For Each stIDText As String In stLineTextItems
                    If (stIDText = stNoHeader) Then
                        stItemIDList = CreateItemIDList(stLineTextItems)
                        stHeaderFoundFlag = True
                        Exit For
                    End If
                Next

                If (stHeaderFoundFlag = False) Then
                    ' 読み込んだ先頭行は見出し行ではないため、プレイダーデータ追加
                    Dim stPlayer As CPlayer = CreatePlayer(stItemIDList, stLineTextItems)

                    ' Rows that leave the player's Name empty are dropped instead of being added.
                    If (stPlayer.Name.Length > 0) Then
                        stPlayerList.Add(stPlayer)
                    End If
                End If
            End If

            ' プレイダーデータのループ
            Do While (stReader.EndOfStream = False)
                ' 行の読み込み
                Dim stLineText As String = stReader.ReadLine
                ' Every later line is data, mapped with the same item ID list whether it came from
                ' the header or from mPlayerItems. The whole file is read before the list is
                ' replaced, so an exception while reading leaves the previous players in place.
                Dim stLineTextItems() As String = stLineText.Split(New Char() {","c})

                ' プレイダーデータ追加
                Dim stPlayer As CPlayer = CreatePlayer(stItemIDList, stLineTextItems)

                If (stPlayer.Name.Length > 0) Then
                    stPlayerList.Add(stPlayer)
                End If
            Loop
        End Using

        ' プレイヤーリストセット(プレイヤーリスト更新イベントの発生)
        SetPlayerList(stPlayerList)
    End Sub

    ''' <summary>プレイヤー項目ID一覧リスト</summary>
    Private Function CreateItemIDList(ByVal headerItems() As String) As List(Of String)
        ' Trims each header field and keeps count and order, so an empty header field still
        ' occupies its column.
        Dim stItemCount As Integer = headerItems.Length
        Dim stItemIDList As New List(Of String)

        ' 項目IDに対するループ
        For stIndex As Integer = 0 To stItemCount - 1
            stItemIDList.Add(headerItems(stIndex).Trim)
        Next

        Return stItemIDList
    End Function

    ''' <summary>プレイヤー作成</summary>
    ''' <param name="itemIDList">アイテムID一覧リスト</param>
    ''' <param name="dataItems">データ項目一覧</param>
    ''' <returns>作成したプレイダー</returns>
    ''' <remarks>作成したプレイダー</remarks>
    Private Function CreatePlayer(ByVal itemIDList As List(Of String), _
                                  ByVal dataItems() As String) As CPlayer

        ' 作成するプレイダー
        Dim stPlayer As New CPlayer

        ' アイテム数の取得
        Dim stItemCount As Integer = Math.Min(itemIDList.Count, dataItems.Length)

        ' 項目IDに対するループ
        For stItemIndex As Integer = 0 To stItemCount - 1
            ' 項目ID
            Dim stItemID As String = itemIDList(stItemIndex)
            ' 設定データ
            Dim stDataText As String = Me.DecodeItem(dataItems(stItemIndex).Trim)

            ' Sets the value through CPlayer's indexer, passing mPlayerItems with the ID. Only the
            ' first min(IDs, fields) columns are used: with 4 IDs and a 2-field row, the last two
            ' items are not assigned, and fields beyond the last ID are ignored. Each field is
            ' trimmed before it is decoded.
            stPlayer(mPlayerItems, stItemID) = stDataText
        Next
        Return stPlayer
    End Function

    ''' <summary>プレイヤーファイル保存</summary>
    Public Sub SaveFile(ByVal filePath As String, _
                        ByVal encoding As Encoding, _
                        ByVal headerFlag As Boolean)

        ' Creates the folder when the path has a directory part that does not exist yet; for a
        ' bare file name that part is empty and the file is written relative to the current
        ' directory.
        Dim stDirectory As String = Path.GetDirectoryName(filePath)
        If (stDirectory.Length > 0) AndAlso _
            (My.Computer.FileSystem.DirectoryExists(stDirectory) = False) Then

            My.Computer.FileSystem.CreateDirectory(stDirectory)
        End If

        ' 保存するプレイヤーリスト
        Dim stPlayerList As List(Of CPlayer) = Me.GetPlayerList

        ' ファイル保存
        Using stWriter As New StreamWriter(filePath, False, encoding)

            ' プレイヤー項目一覧リスト取得
            Dim stItemIDList As List(Of String) = mPlayerItems.GetItemIDList

            ' ヘッダー行の書き込み
            If (headerFlag = True) Then
                ' The header is optional; without it, LoadFile maps columns in the item ID order
                ' of whichever CPlayerItems is in use when loading.
                stWriter.WriteLine(GetIDHeaderLine(stItemIDList))
            End If

            '-----------------------------------------------------------------
            ' 「プレイヤーデータ」

            For Each stPlayer As CPlayer In stPlayerList
                ' Writes one line per player from the GetPlayerList snapshot, in list order.
                stWriter.WriteLine(GetDataLine(stItemIDList, stPlayer))
            Next

            '-----------------------------------------------------------------
        End Using
    End Sub

    ''' <summary>プレイヤー項目ID列挙ヘッダー文字列取得</summary>
    Private Function GetIDHeaderLine(ByVal itemIDList As List(Of String)) As String
        Dim stHeaderItems() As String = itemIDList.ToArray
        ' IDs are joined as they are, without EncodeItem; LoadFile trims them when it reads them
        ' back.
        Return Join(stHeaderItems, ",")
    End Function

    ''' <summary>プレイダー1行分の文字列作成</summary>
    Private Function GetDataLine(ByVal itemIDList As List(Of String), _
                                 ByVal player As CPlayer) As String

        ' アイテム数
        Dim stCount As Integer = itemIDList.Count

        ' 項目データ(保存前)
        Dim stDataItems(stCount - 1) As String

        ' 項目IDに対するループ
        For stIndex As Integer = 0 To stCount - 1
            ' 項目ID
            Dim stItemID As String = itemIDList(stIndex)
            ' 設定データ
            Dim stDataText As String = player(mPlayerItems, stItemID)

            ' Escaping keeps commas inside values from splitting the row. Afterwards every
            ' trailing comma is trimmed, which can only drop empty trailing fields, because
            ' escaped values hold no commas. Example: values "a", "", "" join to "a,," and are
            ' written as "a"; on loading, the missing columns are simply not assigned.
            stDataItems(stIndex) = Me.EncodeItem(stDataText)
        Next

        ' データ行最終項目はカンマ不要の対応
        Return Join(stDataItems, ",").TrimEnd(New Char() {","c})
    End Function

    ''' <summary>項目エンコード</summary>
    Private Function EncodeItem(ByVal item As String) As String
        ' Only commas are escaped, matching the split in LoadFile. For example, "a,b" is written
        ' as "a&#44;b".
        Return item.Replace(",", "&#44;")
    End Function

    ''' <summary>項目デコード</summary>
    Private Function DecodeItem(ByVal item As String) As String
        ' Finds each "&#...;" sequence, converts a number from 0 to 255 with Chr, and replaces
        ' every occurrence of that sequence in the string. Example: "a&#44;b" has "&#" at 1 and
        ' ";" at 5, giving code "&#44;" and number 44, and the result is "a,b".
        Dim stFound As Integer = item.IndexOf("&#")
        Do While (0 <= stFound)
            Dim stEnd As Integer = item.IndexOf(";", stFound)
            ' When no ";" follows the marker, IndexOf gives -1 and decoding stops, leaving the
            ' rest of the string as it is.
            If (stEnd < stFound) Then
                Exit Do
            End If

            Dim stCode As String = item.Substring(stFound, stEnd - stFound + 1)
            Dim stCodeNumber As String = stCode.Substring(2, stCode.Length - 3)
            Dim stNumber As Byte = 0
            ' Text that is not a byte number, such as "&#abc;" or "&#300;", is left unchanged.
            If (Byte.TryParse(stCodeNumber, stNumber) = True) Then
                Dim stCodeChar As String = Chr(stNumber)
                item = item.Replace(stCode, stCodeChar)
            End If

            ' The search resumes one position after the marker's start. After a replacement it
            ' therefore continues past the inserted character, and a sequence left unchanged is
            ' not matched again.
            stFound = item.IndexOf("&#", stFound + 1)
        Loop

        Return item
    End Function

End Class
