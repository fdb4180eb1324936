' Holds one event's whole setup and reads and writes it as an XML file whose root element is
' "event". The setup covers the name and description, display views and their items, normal and
' player selectors, loose selector items, player column IDs, the player list, operations and
' outputs. NewEventData builds a starter setup. LoadFile rebuilds each list from its own XML
' section and assigns it through the matching property, and SaveFile writes the same sections
' through per-type SaveFile_ helpers. The mIsChanged flag is raised by most setters and by player
' manager events, and cleared after a load, a save or building the defaults. Folder and file paths
' are stored relative to the event file and turned back into full paths on load.
Imports System.IO
Imports System.Xml
Imports System.Text.Encoding

''' <summary>
''' The Version checked during loading and the Me.WriteVersion and Me.WriteElement helpers used in
''' saving are members inherited from CXmlBase.
''' </summary>
Public Class CEventData
    Inherits CXmlBase

    ''' <summary>
    ''' LoadFile compares the document's root element name against this and throws when they differ;
    ''' SaveFile opens the document with it.
    ''' </summary>
    Private Const XML_FILE_ROOT_NAME As String = "event"

    ''' <summary>
    ''' Stays empty until LoadFile or SaveFile finishes or FilePath is assigned; while it is empty,
    ''' FolderPath falls back to the application folder.
    ''' </summary>
    Private mFilePath As String = ""

    ''' <summary>イベント名</summary>
    Private mEventName As String = ""

    ''' <summary>イベント説明</summary>
    Private mEventDescription As String = ""

    ' Viewデータ
    Private mViewList As New List(Of CView)

    ' Selectorデータ
    Private mNormalSelectorList As New List(Of CSelector)
    ''' <summary>
    ''' Selector items that sit outside any selector; GetSelectorListItemList still searches them,
    ''' and they are saved in their own normal_selector_item section.
    ''' </summary>
    Private mNormalSelectorItemList As New List(Of CSelectorItem)
    ''' <summary>
    ''' Player selectors are kept apart from normal ones and written to the player_selector section,
    ''' although both kinds use the same CSelector type and the same load and save helpers.
    ''' </summary>
    Private mPlayerSelectorList As New List(Of CSelector)
    ''' <summary>
    ''' Loose player selector items, searched by GetSelectorListItemList after the items inside
    ''' player selectors and saved under player_selector_item.
    ''' </summary>
    Private mPlayerSelectorItemList As New List(Of CSelectorItem)

    ''' <summary>デフォルトプレイヤーアイテムID</summary>
    Private mPlayerItems As New CPlayerItems

    ' PlayerItemリスト
    Private WithEvents mPlayerManager As New CPlayerManager(mPlayerItems)

    ' Operationデータ
    Private mOperationItemList As New List(Of COperationItem)

    ' Outputデータ
    Private mOutputItemList As New List(Of COutputItem)

    ''' <summary>
    ''' Dirty flag: Name, Description and the list and manager setters raise it, player manager
    ''' events raise it, and NewEventData, LoadFile and SaveFile clear it when they finish.
    ''' </summary>
    Private mIsChanged As Boolean = False

    ''' <summary>
    ''' Builds a ready-to-use event made of one view with three text boxes, a normal selector with a
    ''' match list, two player selectors, four operations and five sample players. Building it goes
    ''' through the same property setters that mark the data as changed, so the flag is cleared at
    ''' the end.
    ''' </summary>
    Public Shared Function NewEventData() As CEventData
        Dim eventData As New CEventData

        With eventData

            .Name = "新規イベント"
            .Description = ""

            ' 通常ビュー
            With .ViewList
                Dim view As CView

                ' The view is 900 wide and its three 270-wide boxes sit at x 45, 315 and 585. That
                ' gives 45..315 for player 1, 315..585 for the text and 585..855 for player 2,
                ' leaving 45 pixels free at each side (900 - 855 = 45).
                view = New CView("View1", New Size(900, 40))

                With view.ViewItemList
                    Dim vti As CViewTextItem

                    ' The placeholder names PlayerSelector1, the same ID the loop below builds
                    ' with String.Format for ix = 1, so renaming one of them means renaming the
                    ' other to keep the text matching.
                    vti = New CViewTextItem("Player1Name", _
                                            New Point(45, 0), New Size(270, 40), _
                                            "{PlayerSelector1.Name}")
                    ' The literals are full ARGB values with alpha FF, so the colours are opaque.
                    vti.BorderColor = Color.FromArgb(&HFFFF8080)
                    vti.BackColor = Color.FromArgb(&HFF804040)
                    ' The top padding of 2 and bottom padding of -2 cancel out in total, so the
                    ' vertical padding sums to zero while top and bottom differ.
                    vti.padding = New Padding(0, 2, 0, -2)
                    .Add(vti)

                    vti = New CViewTextItem("Player2Name", _
                                            New Point(585, 0), New Size(270, 40), _
                                            "{PlayerSelector2.Name}")
                    vti.BorderColor = Color.FromArgb(&HFF8080FF)
                    vti.BackColor = Color.FromArgb(&HFF404080)
                    vti.padding = New Padding(0, 2, 0, -2)
                    .Add(vti)

                    ' The centre box sits between the two name boxes and shows the {Text}
                    ' placeholder, which matches the ID "Text" given to the list item of the
                    ' normal selector below.
                    vti = New CViewTextItem("Text", _
                                            New Point(315, 0), New Size(270, 40), _
                                            "{Text}")
                    vti.BorderColor = Color.FromArgb(&HFF80FF80)
                    vti.BackColor = Color.FromArgb(&HFF408040)
                    vti.padding = New Padding(0, 2, 0, -2)
                    .Add(vti)
                End With

                .Add(view)
            End With

            ' 通常セレクター
            With .NormalSelectorList
                Dim sel As CSelector
                Dim sli As CSelectorListItem

                ' The first argument becomes the selector's ID and the second its display name;
                ' the player selectors below follow the same pattern.
                sel = New CSelector("NormalSelector", "通常セレクター")

                With sel.SelectorItemList
                    sli = New CSelectorListItem("Text", "テキスト")
                    With sli
                        Dim lst As New List(Of String)

                        ' Index 0 of the list is an empty string, so the five match labels sit at
                        ' indexes 1 to 5.
                        lst.Add("")
                        lst.Add("第一試合")
                        lst.Add("第ニ試合")
                        lst.Add("第三試合")
                        lst.Add("第四試合")
                        lst.Add("第五試合")

                        .SetTextList(lst)
                    End With
                    .Add(sli)
                End With

                .Add(sel)
            End With

            ' 通常セレクターアイテム
            With .NormalSelectorItemList
            End With

            ' プレイヤーセレクター
            With .PlayerSelectorList
                Dim labelItem As CSelectorLabelItem
                Dim sel As CSelector

                ' Builds PlayerSelector1 and PlayerSelector2 with labels "1P" and "2P". Raising
                ' the upper bound would add more selectors, and any beyond the second would get
                ' the gray label from Case Else.
                For ix As Integer = 1 To 2
                    sel = New CSelector(String.Format("PlayerSelector{0}", ix), String.Format("{0}P", ix))

                    With sel.SelectorItemList
                        labelItem = New CSelectorLabelItem("Label", "ラベル")
                        labelItem.Text = String.Format("{0}P", ix)
                        Select Case ix
                            Case 1 : labelItem.BackColor = Color.Red
                            Case 2 : labelItem.BackColor = Color.Blue
                            Case Else : labelItem.BackColor = Color.Gray
                        End Select
                        ' White text is set for every label, whatever back colour the Select Case
                        ' picked.
                        labelItem.ForeColor = Color.White
                        .Add(labelItem)
                    End With

                    .Add(sel)
                Next
            End With

            ' プレイヤーセレクターアイテム
            With .PlayerSelectorItemList
            End With

            ' オペレーション
            With .OperationItemList
                ' The item's name is the display text that GetOperationTypeText returns for its
                ' operation type.
                .Add(New COperationItem(COperationItem.GetOperationTypeText(COperationItem.EOperationType.ClearAllItems),
                                        True, _
                                        COperationItem.EOperationType.ClearAllItems))

                Dim oi As COperationItem

                ' The name is the type's display text with プレイヤー replaced by Player1; if that word
                ' is not in the text, the name is the unchanged type text.
                oi = New COperationItem(COperationItem.GetOperationTypeText(COperationItem.EOperationType.FocusPlayer) _
                                          .Replace("プレイヤー", "Player1"),
                                        True, _
                                        COperationItem.EOperationType.FocusPlayer, _
                                        "{PlayerSelector1}")
                ' F1 focuses player 1 and F2 below focuses player 2; the same keys are written
                ' under shortcut_key on save.
                oi.ShortcutKey = New CShortcutKey(Keys.F1)

                .Add(oi)

                oi = New COperationItem(COperationItem.GetOperationTypeText(COperationItem.EOperationType.FocusPlayer) _
                                          .Replace("プレイヤー", "Player2"),
                                        True, _
                                        COperationItem.EOperationType.FocusPlayer, _
                                        "{PlayerSelector2}")
                oi.ShortcutKey = New CShortcutKey(Keys.F2)
                .Add(oi)

                ' The swap operation takes two target IDs, read back later as TargetID1 and
                ' TargetID2 and saved as selector_id1 and selector_id2.
                .Add(New COperationItem(COperationItem.GetOperationTypeText(COperationItem.EOperationType.SwapPlayerName),
                                        True, _
                                        COperationItem.EOperationType.SwapPlayerName, _
                                        "{PlayerSelector1}", "{PlayerSelector2}"))
            End With

            ' デフォルトプレイヤーリスト
            With .PlayerManager
                ' Each sample player gets a name, a number from 1 to 5 and a string of
                ' space-separated tokens. Any PlayerAdded events the manager raises here reach the
                ' handler in this class and set the flag, which is cleared just below.
                .AddPlayer(New CPlayer("プレイヤーＡ", 1, "a e-"))
                .AddPlayer(New CPlayer("プレイヤーＢ", 2, "b bi-"))
                .AddPlayer(New CPlayer("プレイヤーＣ", 3, "c si- shi-"))
                .AddPlayer(New CPlayer("プレイヤーＤ", 4, "d de- dhi-"))
                .AddPlayer(New CPlayer("プレイヤーＥ", 5, "e i-"))
            End With

            ' Everything above went through setters and handlers that raise the flag, so it is
            ' cleared to make a fresh event count as unchanged.
            .IsChanged = False
        End With

        Return eventData
    End Function

    ''' <summary>
    ''' Assigning a path does not mark the data as changed; LoadFile and SaveFile set the underlying
    ''' field themselves once they finish.
    ''' </summary>
    Public Property FilePath() As String
        Get
            Return mFilePath
        End Get
        Set(ByVal value As String)
            mFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the directory part of the current file path. It falls back to the application folder
    ''' when no path is set or when GetDirectoryName throws, for example on a path with invalid
    ''' characters.
    ''' </summary>
    Public ReadOnly Property FolderPath() As String
        Get
            If mFilePath.Length > 0 Then
                Try
                    Return System.IO.Path.GetDirectoryName(mFilePath)
                Catch ex As Exception
                End Try
            End If

            Return My.Application.Info.DirectoryPath
        End Get
    End Property

    ''' <summary>イベント名</summary>
    Public Property Name() As String
        Get
            Return mEventName
        End Get
        Set(ByVal value As String)
            ' An unchanged value returns early so the dirty flag is not raised; VB string equality
            ' treats Nothing and "" as equal.
            If mEventName = value Then
                Return
            End If

            mEventName = value
            mIsChanged = True
        End Set
    End Property

    ''' <summary>イベント説明</summary>
    Public Property Description() As String
        Get
            Return mEventDescription
        End Get
        Set(ByVal value As String)
            ' Same early return as Name, so setting an equal description does not dirty the event.
            If mEventDescription = value Then
                Return
            End If

            mEventDescription = value
            mIsChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Each list setter replaces the whole list reference and marks the data as changed. Adding to
    ''' or removing from the list that the getter returns changes nothing in the flag, so callers
    ''' that edit a list in place must set IsChanged themselves.
    ''' </summary>
    Public Property ViewList() As List(Of CView)
        Get
            Return mViewList
        End Get
        Set(ByVal value As List(Of CView))
            mViewList = value
            mIsChanged = True
        End Set
    End Property

    Public Property NormalSelectorList() As List(Of CSelector)
        Get
            Return mNormalSelectorList
        End Get
        Set(ByVal value As List(Of CSelector))
            mNormalSelectorList = value
            mIsChanged = True
        End Set
    End Property
    Public Property NormalSelectorItemList() As List(Of CSelectorItem)
        Get
            Return mNormalSelectorItemList
        End Get
        Set(ByVal value As List(Of CSelectorItem))
            mNormalSelectorItemList = value
            mIsChanged = True
        End Set
    End Property

    Public Property PlayerSelectorList() As List(Of CSelector)
        Get
            Return mPlayerSelectorList
        End Get
        Set(ByVal value As List(Of CSelector))
            mPlayerSelectorList = value
            mIsChanged = True
        End Set
    End Property
    Public Property PlayerSelectorItemList() As List(Of CSelectorItem)
        Get
            Return mPlayerSelectorItemList
        End Get
        Set(ByVal value As List(Of CSelectorItem))
            mPlayerSelectorItemList = value
            mIsChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Replacing this object does not rebind the existing player manager, which keeps the
    ''' CPlayerItems it was built with. LoadFile therefore assigns PlayerItems first and only then
    ''' builds a new manager from it.
    ''' </summary>
    Public Property PlayerItems() As CPlayerItems
        Get
            Return mPlayerItems
        End Get
        Set(ByVal value As CPlayerItems)
            mPlayerItems = value
            mIsChanged = True
        End Set
    End Property

    ''' <summary>プレイヤーリスト</summary>
    Public Property PlayerManager() As CPlayerManager
        Get
            ' The field is declared WithEvents, so assigning a new manager moves the Handles
            ' wiring to it. Events from the old manager no longer reach this class.
            Return mPlayerManager
        End Get
        Set(ByVal value As CPlayerManager)
            mPlayerManager = value
            mIsChanged = True
        End Set
    End Property

    Public Property OperationItemList() As List(Of COperationItem)
        Get
            Return mOperationItemList
        End Get
        Set(ByVal value As List(Of COperationItem))
            mOperationItemList = value
            mIsChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other list setters, this one leaves IsChanged as it was when a new list is
    ''' assigned.
    ''' </summary>
    Public Property OutputItemList() As List(Of COutputItem)
        Get
            Return mOutputItemList
        End Get
        Set(ByVal value As List(Of COutputItem))
            mOutputItemList = value
        End Set
    End Property

    Public Property IsChanged() As Boolean
        Get
            Return mIsChanged
        End Get
        Set(ByVal value As Boolean)
            mIsChanged = value
        End Set
    End Property

    ''' <summary>
    ''' All state comes from the field initializers. mPlayerItems is declared before mPlayerManager,
    ''' so the manager is built around the same CPlayerItems instance.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Collects every CSelectorListItem in a fixed order: items inside normal selectors, loose
    ''' normal items, items inside player selectors, then loose player items. For the default event
    ''' the result is the single "Text" list item, because the player selectors hold only labels.
    ''' </summary>
    Public Function GetSelectorListItemList() As List(Of CSelectorListItem)
        Dim listItemList As New List(Of CSelectorListItem)

        ' ノーマルセレクター
        AddSelectorListItems(listItemList, mNormalSelectorList)
        AddSelectorListItems(listItemList, mNormalSelectorItemList)

        ' プレイヤーセレクター
        AddSelectorListItems(listItemList, mPlayerSelectorList)
        AddSelectorListItems(listItemList, mPlayerSelectorItemList)

        Return listItemList
    End Function

    ''' <summary>
    ''' Overload chosen when the argument is a List(Of CSelector); it walks each selector's
    ''' SelectorItemList through the item overload below.
    ''' </summary>
    Private Sub AddSelectorListItems(ByVal listItemList As List(Of CSelectorListItem), _
                                     ByVal selectorList As List(Of CSelector))
        For Each sel As CSelector In selectorList
            AddSelectorListItems(listItemList, sel.SelectorItemList)
        Next
    End Sub

    Private Sub AddSelectorListItems(ByVal listItemList As List(Of CSelectorListItem), _
                                     ByVal itemList As List(Of CSelectorItem))
        For Each item As CSelectorItem In itemList
            ' TypeOf also matches subclasses of CSelectorListItem, which are added too after
            ' DirectCast.
            If TypeOf item Is CSelectorListItem Then
                listItemList.Add(DirectCast(item, CSelectorListItem))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the first list entry that is the same object as oldView (reference identity, not
    ''' equality) and marks the data as changed. If no entry matches, it returns False and the list
    ''' and flag stay as they were.
    ''' </summary>
    Public Function ChangeView(ByVal oldView As CView, ByVal newView As CView) As Boolean
        Dim count As Integer = mViewList.Count

        For ix As Integer = 0 To count - 1
            If mViewList(ix) Is oldView Then
                mViewList(ix) = newView

                mIsChanged = True

                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Builds a new instance and copies every list item by item through each element's own Clone.
    ''' The setters used here raise the copy's flag, so IsChanged is copied last so the copy reports
    ''' the same state as the original.
    ''' </summary>
    Public Function Clone() As CEventData
        Dim eventData As New CEventData

        With eventData
            .FilePath = Me.FilePath

            .Name = Me.Name
            .Description = Me.Description

            For Each view As CView In Me.ViewList
                .ViewList.Add(view.Clone)
            Next
            For Each sel As CSelector In Me.NormalSelectorList
                .NormalSelectorList.Add(sel.Clone)
            Next
            For Each item As CSelectorItem In Me.NormalSelectorItemList
                .NormalSelectorItemList.Add(item.Clone)
            Next
            For Each sel As CSelector In Me.PlayerSelectorList
                .PlayerSelectorList.Add(sel.Clone)
            Next
            For Each item As CSelectorItem In Me.PlayerSelectorItemList
                .PlayerSelectorItemList.Add(item.Clone)
            Next

            ' PlayerItems is cloned and assigned before PlayerManager, matching the order LoadFile
            ' uses for the same pair.
            .PlayerItems = Me.PlayerItems.Clone
            ' Assigning through the property rebinds the copy's WithEvents field to the cloned
            ' manager, so the copy's handler hears that manager's events.
            .PlayerManager = Me.PlayerManager.Clone

            For Each operationItem As COperationItem In Me.OperationItemList
                .OperationItemList.Add(operationItem.Clone)
            Next

            For Each outputItem As COutputItem In Me.OutputItemList
                ' The private field is reachable here because the copy is of the same class; the
                ' OutputItemList property could be used instead without raising the flag.
                .mOutputItemList.Add(outputItem.Clone)
            Next

            .IsChanged = Me.IsChanged
        End With

        Return eventData
    End Function

    ''' <summary>
    ''' One handler covers adding, updating and removing players and replacing the whole list, so
    ''' any change the manager reports marks the event as changed.
    ''' </summary>
    Private Sub mPlayerManager_PlayerListChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mPlayerManager.PlayerAdded, _
                mPlayerManager.PlayerUpdated, _
                mPlayerManager.PlayerRemoved, _
                mPlayerManager.PlayerListUpdated
        mIsChanged = True
    End Sub

    ''' <summary>
    ''' Returns quietly for an empty path or a missing file and leaves the current data untouched.
    ''' Otherwise it parses the XML, checks the root name and version, and rebuilds each section
    ''' into a fresh list assigned through its property. A section missing from the file gives an
    ''' empty list. The path and clean flag are set only at the very end, so if a later section
    ''' throws, earlier sections stay replaced while FilePath and IsChanged keep their old values.
    ''' </summary>
    Public Overrides Sub LoadFile(ByVal filePath As String)

        If filePath.Length = 0 Then
            Return
        End If

        If My.Computer.FileSystem.FileExists(filePath) = False Then
            Return
        End If

        Dim xmlDoc As New XmlDocument
        ' With no resolver, external resources such as DTDs that the file refers to are not
        ' fetched during Load.
        xmlDoc.XmlResolver = Nothing
        ' A file that is not well-formed XML makes Load throw, and the exception leaves this
        ' method before any data is replaced.
        xmlDoc.Load(filePath)

        Dim root As XmlElement = xmlDoc.DocumentElement

        ' A file whose root is not "event" raises an ApplicationException that names only the
        ' file, not its folder.
        If root.Name <> XML_FILE_ROOT_NAME Then
            Dim fileName As String = System.IO.Path.GetFileName(filePath)

            Throw New ApplicationException(String.Format("{0}はイベントデータファイルではありません", fileName))
        End If

        ' ファイルバージョンを読み込む
        ReadVersion(root, MyBase.Version)

        ' 1.999.0のイベントデータ読み込み
        Load_1_999_0(root, MyBase.Version)

        ' Runs after the legacy step, so a newer event_name element wins over the older
        ' event_title. When event_name is absent, the value already in Name, possibly taken from
        ' event_title, is passed as the default.
        With Me
            .Name = ReadElementValue(root, "event_name", .Name)
            .Description = ReadElementValue(root, "event_description", .Description)
        End With
        With Me
            Dim viewList As New List(Of CView)

            ' ReadElement returns Nothing when the section is absent, and the empty list is then
            ' assigned as it is.
            Dim elm As XmlElement = ReadElement(root, "view")
            If Not (elm Is Nothing) Then
                ' GetElementsByTagName searches all descendants, not only direct children, so
                ' every element named "view" under the section is read.
                Dim nodeList As XmlNodeList = elm.GetElementsByTagName("view")
                For Each e As XmlElement In nodeList
                    viewList.Add(Me.LoadFile_View(e, filePath))
                Next
            End If

            .ViewList = viewList
        End With

        With Me
            Dim selectorList As New List(Of CSelector)

            Dim elm As XmlElement = ReadElement(root, "normal_selector")
            If Not (elm Is Nothing) Then
                ' The same LoadFile_Selector reads both normal and player selectors; only the
                ' section name tells them apart.
                Dim nodeList As XmlNodeList = elm.GetElementsByTagName("selector")
                For Each e As XmlElement In nodeList
                    selectorList.Add(Me.LoadFile_Selector(e, filePath))
                Next
            End If

            .NormalSelectorList = selectorList
        End With

        With Me
            Dim itemList As New List(Of CSelectorItem)

            Dim elm As XmlElement = ReadElement(root, "normal_selector_item")
            If Not (elm Is Nothing) Then
                ' Loose items are read with the same LoadFile_SelectorItem used for items inside
                ' selectors.
                Dim nodeList As XmlNodeList = elm.GetElementsByTagName("item")
                For Each e As XmlElement In nodeList
                    itemList.Add(Me.LoadFile_SelectorItem(e, filePath))
                Next
            End If

            .NormalSelectorItemList = itemList
        End With

        With Me
            Dim selectorList As New List(Of CSelector)

            Dim elm As XmlElement = ReadElement(root, "player_selector")
            If Not (elm Is Nothing) Then
                Dim nodeList As XmlNodeList = elm.GetElementsByTagName("selector")
                For Each e As XmlElement In nodeList
                    selectorList.Add(Me.LoadFile_Selector(e, filePath))
                Next
            End If

            .PlayerSelectorList = selectorList
        End With

        With Me
            Dim itemList As New List(Of CSelectorItem)

            Dim elm As XmlElement = ReadElement(root, "player_selector_item")
            If Not (elm Is Nothing) Then
                Dim nodeList As XmlNodeList = elm.GetElementsByTagName("item")
                For Each e As XmlElement In nodeList
                    itemList.Add(Me.LoadFile_SelectorItem(e, filePath))
                Next
            End If

            .PlayerSelectorItemList = itemList
        End With

        With Me
            Dim playerItems As New CPlayerItems

            ' Without a player_item section, the new CPlayerItems keeps its constructor defaults.
            Dim elm As XmlElement = ReadElement(root, "player_item")
            If Not (elm Is Nothing) Then
                With playerItems
                    .NameID = ReadElementValue(elm, "name_id")
                    .NoID = ReadElementValue(elm, "number_id")
                    .KeywordsID = ReadElementValue(elm, "keywords_id")
                    .GroupsID = ReadElementValue(elm, "groups_id")

                    ' Cleared before reading so the IDs come only from this file's additional_id
                    ' elements.
                    .AdditionalIDList.Clear()

                    Dim nodeList As XmlNodeList = elm.GetElementsByTagName("additional_id")
                    For Each e As XmlElement In nodeList
                        Dim s As String = e.InnerText

                        ' Empty additional_id elements are skipped, so no blank column ID is kept.
                        If s.Length > 0 Then
                            .AdditionalIDList.Add(s)
                        End If
                    Next
                End With
            End If

            .PlayerItems = playerItems
        End With

        With Me
            ' The manager is built from the CPlayerItems just assigned, so the player_item section
            ' must be read before this block.
            Dim playerManager As New CPlayerManager(.PlayerItems)
            Dim playerList As New List(Of CPlayer)

            Dim elm As XmlElement = ReadElement(root, "player")
            If Not (elm Is Nothing) Then
                Dim nodeList As XmlNodeList = elm.GetElementsByTagName("player")

                ' プレイヤーIDリストを取得する
                Dim idList As List(Of String) = GetPlayerItemIDList(mPlayerItems, True)

                For Each e As XmlElement In nodeList
                    Dim player As New CPlayer

                    player.Name = ReadElementAttr(e, "name")

                    For Each id As String In idList
                        ' Each column ID is used as a child element name, and its text is stored
                        ' in the player under that ID.
                        player.Data(mPlayerItems, id) = ReadElementValue(e, id)
                    Next

                    ' Players without a name attribute, or with an empty one, are dropped.
                    If player.Name.Length > 0 Then
                        playerList.Add(player)
                    End If
                Next
            End If

            ' The list is set before the manager is assigned to the WithEvents field, so any
            ' events it raises here do not reach this class's handler.
            playerManager.SetPlayerList(playerList)

            .PlayerManager = playerManager
        End With

        With Me
            Dim operationItemList As New List(Of COperationItem)

            Dim elm As XmlElement = ReadElement(root, "operation")
            If Not (elm Is Nothing) Then
                Dim nodeList As XmlNodeList = elm.GetElementsByTagName("item")
                For Each e As XmlElement In nodeList
                    Dim operationItem As COperationItem = Me.LoadFile_OperationItem(e)
                    ' An operation is kept only when GetOperationTypeText gives a non-empty text
                    ' for its type; an unknown "type" attribute first falls back to Unset inside
                    ' LoadFile_OperationItem.
                    Dim text As String = COperationItem.GetOperationTypeText(operationItem.OperationType)

                    If text.Length > 0 Then
                        operationItemList.Add(operationItem)
                    End If
                Next
            End If

            .OperationItemList = operationItemList
        End With

        With Me
            Dim outputItemList As New List(Of COutputItem)

            Dim elm As XmlElement = ReadElement(root, "output")
            If Not (elm Is Nothing) Then
                Dim nodeList As XmlNodeList = elm.GetElementsByTagName("item")
                For Each e As XmlElement In nodeList
                    ' Every output element becomes an item; unlike operations, none are filtered
                    ' out.
                    Dim outputItem As COutputItem = Me.LoadFile_OutputItem(e, filePath)
                    outputItemList.Add(outputItem)
                Next
            End If

            .OutputItemList = outputItemList
        End With

        ' Reached only when every section loaded without an exception; the clean flag undoes the
        ' raises made by the setters above.
        mFilePath = filePath
        mIsChanged = False

    End Sub

    ''' <summary>
    ''' Reads one view: attributes first, then size and transparent colour, then either its items or
    ''' its HTML file depending on the view type. The view's own defaults are passed as fallbacks
    ''' throughout.
    ''' </summary>
    Private Function LoadFile_View(ByVal elm As XmlElement, ByVal eventDataFilePath As String) As CView
        Dim view As New CView
        Dim bc As Color

        With view
            .Use = ReadElementAttr(elm, "use", .Use)
            .Name = ReadElementAttr(elm, "name", .Name)
            .ViewType = CView.GetViewType(ReadElementAttr(elm, "type", .ViewType.ToString), .ViewType)

            ' Width and height are clamped to at least 1, so a stored 0 or a negative value loads
            ' as 1.
            Dim wd As Integer = Math.Max(1, ReadElementValue(elm, "size_width", .Size.Width))
            Dim ht As Integer = Math.Max(1, ReadElementValue(elm, "size_height", .Size.Height))

            .Size = New Size(wd, ht)
            ' transparent_color is read for every view type, while SaveFile_View writes it only
            ' for ViewItem views, so other types keep the CView default.
            .TransparentColor = Color.FromArgb(ReadElementValue(elm, "transparent_color", .TransparentColor.ToArgb))

            ' Clearing first ensures the view holds only the items read from this element.
            .ViewItemList.Clear()
            Select Case .ViewType
                Case CView.EViewType.ViewItem
                    .BackColor = Color.FromArgb(ReadElementValue(elm, "back_color", .BackColor.ToArgb))

                    ' Searches all descendants, so every "item" element inside this view element
                    ' is loaded, in document order.
                    Dim nodeList As XmlNodeList = elm.GetElementsByTagName("item")
                    For Each e As XmlElement In nodeList
                        .ViewItemList.Add(LoadFile_ViewItem(e, eventDataFilePath))
                    Next

                Case CView.EViewType.HTML
                    ' Relative paths are resolved against the event file's folder; absolute ones
                    ' are kept unchanged.
                    .HtmlFilePath = ReadElementFilePath(elm, "html_file_path", eventDataFilePath)
            End Select

            ' Color.FromArgb(0, 0, 0) is opaque black (alpha 255), and it serves as both the
            ' default and the value to compare against below.
            bc = Color.FromArgb(0, 0, 0)

            ' Files at or below 1.999.0 get their view back colour as a background item.
            Dim c As Color = Color.FromArgb(ReadElementValue(elm, "back_color", bc.ToArgb))
            ' In a file at or below 1.999.0 with back_color of -1 (opaque white), the colour
            ' differs from opaque black, so a view-sized text item named 背景色 is appended after the
            ' loaded items. A stored opaque black adds nothing.
            If c <> bc AndAlso MyBase.Version.CheckVersion(1, 999, 0) <= 0 Then
                Dim backItem As New CViewTextItem("背景色", New Point(0, 0), .Size, "")
                backItem.BackColor = c

                .ViewItemList.Add(backItem)
            End If
        End With

        Return view
    End Function

    ''' <summary>
    ''' Maps the "type" attribute to a view item class, with the old "Image" name read as ImageFile
    ''' and anything unknown read as Text. It then fills type-specific fields, then fields from the
    ''' interfaces the item implements, and finally the fields every item shares.
    ''' </summary>
    Private Function LoadFile_ViewItem(ByVal elm As XmlElement, ByVal eventDataFilePath As String) As CViewItem
        Dim typeText As String = ReadElementAttr(elm, "type")
        Select Case typeText
            Case "Image" : typeText = CViewItem.EViewItemType.ImageFile.ToString()
        End Select
        Dim viewItemType As CViewItem.EViewItemType = CViewItem.GetItemType(typeText, CViewItem.EViewItemType.Text)

        Dim viewItem As CViewItem

        Select Case viewItemType
            Case CViewItem.EViewItemType.TextFile
                ' A text file item has no fields of its own here; its path is read by the
                ' IVidFilePathSet block below if the class implements that interface.
                Dim vtfi As New CViewTextFileItem

                viewItem = vtfi

            Case CViewItem.EViewItemType.ImageFile
                Dim vifi As New CViewImageFileItem
                With vifi
                    ' The layout is stored by enum name and parsed by Common.GetImageLayout, with
                    ' the current layout as the fallback.
                    .ImageLayout = Common.GetImageLayout(ReadElementValue(elm, "image_layout", .ImageLayout.ToString), .ImageLayout)
                End With

                viewItem = vifi

            Case Else
                Dim vti As New CViewTextItem
                With vti
                    .Text = ReadElementValue(elm, "text", .Text)
                End With

                viewItem = vti
        End Select

        ' IVidFilePathSetインタフェースかどうか
        If TypeOf viewItem Is IVidFilePathSet Then
            With CType(viewItem, IVidFilePathSet)
                ' Resolved by ReadElementFolderPath, which falls back to the application folder
                ' when the resolved directory does not exist.
                .VidFilePathSet.FolderPath = ReadElementFolderPath(elm, "folder_path", eventDataFilePath)
                .VidFilePathSet.VidFileName = ReadElementValue(elm, "file_name", .VidFilePathSet.VidFileName)
            End With
        End If

        ' IViewItemTextインタフェースかどうか
        If TypeOf viewItem Is IViewItemText Then
            With CType(viewItem, IViewItemText)
                .Alignment = Common.GetAlignment(ReadElementValue(elm, "alignment", .Alignment.ToString), .Alignment)
                .WordBreak = ReadElementValue(elm, "word_break", .WordBreak)
                .FontName = ReadElementValue(elm, "font_name", .FontName)
                ' CInt rounds a fractional size to the nearest whole number, with .5 going to the
                ' even neighbour, so 10.5 becomes 10 and 11.5 becomes 12. SaveFile_ViewItem writes
                ' the size through CInt as well.
                .FontSizeMin = ReadElementValue(elm, "font_size_min", CInt(.FontSizeMin))
                .FontSizeMax = ReadElementValue(elm, "font_size_max", CInt(.FontSizeMax))
                .ForeColor = Color.FromArgb(ReadElementValue(elm, "fore_color", .ForeColor.ToArgb))
            End With
        End If

        With viewItem
            .Use = ReadElementAttr(elm, "use", .Use)
            .Name = ReadElementAttr(elm, "name", .Name)

            Dim ptLocationX As Integer = ReadElementValue(elm, "location_x", .Location.X)
            Dim ptLocationY As Integer = ReadElementValue(elm, "location_y", .Location.Y)
            .Location = New Point(ptLocationX, ptLocationY)
            ' Same clamping to a minimum of 1 as for views.
            Dim wd As Integer = Math.Max(1, ReadElementValue(elm, "size_width", .Size.Width))
            Dim ht As Integer = Math.Max(1, ReadElementValue(elm, "size_height", .Size.Height))
            .Size = New Size(wd, ht)

            ' Read by element name, so the order differs from the save order (top, bottom, left,
            ' right) without harm; the values go into Padding in its constructor order left, top,
            ' right, bottom.
            Dim paddingLeft As Integer = ReadElementValue(elm, "padding_left", .Padding.Left)
            Dim paddingTop As Integer = ReadElementValue(elm, "padding_top", .Padding.Top)
            Dim paddingRight As Integer = ReadElementValue(elm, "padding_right", .Padding.Right)
            Dim paddingBottom As Integer = ReadElementValue(elm, "padding_bottom", .Padding.Bottom)
            .Padding = New Padding(paddingLeft, paddingTop, paddingRight, paddingBottom)

            .UseCondition = ReadElementValue(elm, "use_condition", .UseCondition)
            .Condition1 = ReadElementValue(elm, "condition_1", .Condition1)
            .Condition2 = ReadElementValue(elm, "condition_2", .Condition2)
            ' The condition type is stored by enum name and parsed with the current value as the
            ' fallback.
            .ConditionType = CViewItem.GetConditionType(ReadElementValue(elm, "condition_type", .ConditionType.ToString), .ConditionType)
            .BorderColor = Color.FromArgb(ReadElementValue(elm, "border_color", .BorderColor.ToArgb))
            .BackColor = Color.FromArgb(ReadElementValue(elm, "back_color", .BackColor.ToArgb))
            .IntervalSec = ReadElementValue(elm, "interval", .IntervalSec)
        End With

        Return viewItem
    End Function

    ''' <summary>
    ''' Reads a selector's attributes, its name and its optional width, then all of its items. Width
    ''' and width type are read only when a width element is present, so otherwise both keep the
    ''' CSelector defaults.
    ''' </summary>
    Private Function LoadFile_Selector(ByVal elm As XmlElement, ByVal eventDataFilePath As String) As CSelector
        Dim selector As New CSelector

        With selector
            .Use = ReadElementAttr(elm, "use", .Use)
            .ID = ReadElementAttr(elm, "id", .ID)
            .Name = ReadElementValue(elm, "name", .Name)

            Dim widthElm As XmlElement = ReadElement(elm, "width")
            If Not (widthElm Is Nothing) Then
                .Width = ReadElementValue(elm, "width", .Width)
                .WidthType = CSelector.GetWidthType(ReadElementAttr(widthElm, "type", .WidthType.ToString), .WidthType)
            End If
        End With

        Dim itemList As New List(Of CSelectorItem)
        With itemList
            ' SaveFile_Selector wraps the items in a selector_item element, and the descendant
            ' search finds them through that wrapper without naming it.
            Dim nodeList As XmlNodeList = elm.GetElementsByTagName("item")
            For Each e As XmlElement In nodeList
                .Add(LoadFile_SelectorItem(e, eventDataFilePath))
            Next
        End With
        ' The whole item list is replaced, so items that a new CSelector might start with are
        ' discarded.
        selector.SelectorItemList = itemList

        Return selector
    End Function

    ''' <summary>
    ''' Maps the "type" attribute to a selector item class, with anything unknown becoming a label.
    ''' It then reads that type's fields followed by the fields every item shares.
    ''' </summary>
    Private Function LoadFile_SelectorItem(ByVal elm As XmlElement, ByVal eventDataFilePath As String) As CSelectorItem
        Dim selectorItemType As CSelectorItem.ESelectorItemType = _
                    CSelectorItem.GetSelectorItemType(ReadElementAttr(elm, "type"), CSelectorItem.ESelectorItemType.Label)
        Dim selectorItem As CSelectorItem

        Select Case selectorItemType
            Case CSelectorItem.ESelectorItemType.Switch
                Dim ssi As New CSelectorSwitchItem
                With ssi
                    .OnBackColor = Color.FromArgb(ReadElementValue(elm, "on_back_color", .OnBackColor.ToArgb))
                    .OnForeColor = Color.FromArgb(ReadElementValue(elm, "on_fore_color", .OnForeColor.ToArgb))
                    .OffBackColor = Color.FromArgb(ReadElementValue(elm, "off_back_color", .OffBackColor.ToArgb))
                    .OffForeColor = Color.FromArgb(ReadElementValue(elm, "off_fore_color", .OffForeColor.ToArgb))

                    Dim list As New List(Of String)
                    ' Every descendant "text" element is collected in document order, and empty
                    ' ones are kept as empty entries.
                    Dim nodeList As XmlNodeList = elm.GetElementsByTagName("text")
                    For Each e As XmlElement In nodeList
                        list.Add(e.InnerText)
                    Next
                    .SetTextList(list)
                End With

                selectorItem = ssi

            Case CSelectorItem.ESelectorItemType.List
                Dim sli As New CSelectorListItem
                With sli
                    ' Read by name, so these match the select_only and group_filter_flag elements
                    ' written by SaveFile_SelectorItem.
                    .SelectOnly = ReadElementValue(elm, "select_only", .SelectOnly)
                    .GroupFilterFlag = ReadElementValue(elm, "group_filter_flag", .GroupFilterFlag)

                    Dim list As New List(Of String)
                    Dim nodeList As XmlNodeList = elm.GetElementsByTagName("text")
                    For Each e As XmlElement In nodeList
                        list.Add(e.InnerText)
                    Next
                    .SetTextList(list)
                End With

                selectorItem = sli

            Case CSelectorItem.ESelectorItemType.Number
                Dim sni As New CSelectorNumberItem
                With sni
                    .Min = ReadElementValue(elm, "min", .Min)
                    .Max = ReadElementValue(elm, "max", .Max)
                    .InitialValue = ReadElementValue(elm, "initial_value", .InitialValue)
                    .Format = ReadElementValue(elm, "format", .Format)
                End With

                selectorItem = sni

            Case CSelectorItem.ESelectorItemType.Text
                Dim sti As New CSelectorTextItem
                With sti
                    .UseEditButton = ReadElementValue(elm, "use_edit_button", .UseEditButton)
                End With

                selectorItem = sti

            Case CSelectorItem.ESelectorItemType.TextFile
                Dim stfi As New CSelectorTextFileItem
                With stfi
                    ' The folder goes through ReadElementFolderPath, so a relative folder that no
                    ' longer exists resolves to the application folder.
                    .VidFilePathSet.FolderPath = ReadElementFolderPath(elm, "folder_path", eventDataFilePath)
                    .VidFilePathSet.VidFileName = ReadElementValue(elm, "file_name", .VidFilePathSet.VidFileName)
                    .UseOpenButton = ReadElementValue(elm, "use_open_button", .UseOpenButton)
                End With

                selectorItem = stfi

            Case Else
                Dim slbi As New CSelectorLabelItem
                With slbi
                    .Text = ReadElementValue(elm, "text", .Text)
                    .BackColor = Color.FromArgb(ReadElementValue(elm, "back_color", .BackColor.ToArgb))
                    .ForeColor = Color.FromArgb(ReadElementValue(elm, "fore_color", .ForeColor.ToArgb))
                    .HeightType = CSelectorItem.GetSelectorItemType(ReadElementValue(elm, "height_type"), .HeightType)
                End With

                selectorItem = slbi
        End Select

        With selectorItem
            .Use = ReadElementAttr(elm, "use", .Use)
            .ID = ReadElementAttr(elm, "id", .ID)
            .Name = ReadElementValue(elm, "name", .Name)

            ' Height is read even when auto height is on; SaveFile_SelectorItem writes height only
            ' when AutoHeight is False, so in the other case the default is kept.
            .AutoHeight = ReadElementValue(elm, "auto_height", .AutoHeight)
            .Height = ReadElementValue(elm, "height", .Height)
        End With

        Return selectorItem
    End Function

    ''' <summary>
    ''' Parses the operation type first, then reads only the target fields that type uses, matching
    ''' SaveFile_OperationItem element for element. Types not listed in the Select Case, such as
    ''' ClearAllItems, carry no targets.
    ''' </summary>
    Private Function LoadFile_OperationItem(ByVal elm As XmlElement) As COperationItem
        Dim operationItem As New COperationItem
        ' An unknown or missing type attribute falls back to Unset; LoadFile then decides whether
        ' to keep the item.
        Dim operationType As COperationItem.EOperationType = COperationItem.GetOperationType(ReadElementAttr(elm, "type"), COperationItem.EOperationType.Unset)

        With operationItem
            .Use = ReadElementAttr(elm, "use", .Use)
            .Name = ReadElementAttr(elm, "name", .Name)
            .OperationType = operationType

            Select Case operationType
                Case COperationItem.EOperationType.FocusPlayer
                    ' Player operations store their targets under selector_id names and item
                    ' operations under item_id names, although both fill TargetID, TargetID1 and
                    ' TargetID2.
                    .TargetID = ReadElementValue(elm, "selector_id", .TargetID)
                Case COperationItem.EOperationType.SwapPlayerName
                    .TargetID1 = ReadElementValue(elm, "selector_id1", .TargetID1)
                    .TargetID2 = ReadElementValue(elm, "selector_id2", .TargetID2)
                Case COperationItem.EOperationType.ClearPlayerName
                    .TargetID = ReadElementValue(elm, "selector_id", .TargetID)
                Case COperationItem.EOperationType.ChangePlayerName
                    .TargetID = ReadElementValue(elm, "selector_id", .TargetID)
                    .Value = ReadElementValue(elm, "value", .Value)
                Case COperationItem.EOperationType.FocusItem
                    .TargetID = ReadElementValue(elm, "item_id", .TargetID)
                Case COperationItem.EOperationType.SwapItemValue
                    .TargetID1 = ReadElementValue(elm, "item_id1", .TargetID1)
                    .TargetID2 = ReadElementValue(elm, "item_id2", .TargetID2)
                Case COperationItem.EOperationType.ClearItemValue
                    .TargetID = ReadElementValue(elm, "item_id", .TargetID)
                Case COperationItem.EOperationType.ChangeItemValue
                    .TargetID = ReadElementValue(elm, "item_id", .TargetID)
                    .Value = ReadElementValue(elm, "value", .Value)
                Case COperationItem.EOperationType.ChangeItemIndex
                    .TargetID = ReadElementValue(elm, "item_id", .TargetID)
                    .Number = ReadElementValue(elm, "number", .Number)
                Case COperationItem.EOperationType.ChangeItemNumber
                    .TargetID = ReadElementValue(elm, "item_id", .TargetID)
                    .Number = ReadElementValue(elm, "number", .Number)
            End Select

            .MenuItemVisible = ReadElementValue(elm, "menu_item_visible", .MenuItemVisible)

            ' Both keys are read through helpers that always return an object, so ShortcutKey and
            ' HotKey are never left unset by loading.
            .ShortcutKey = LoadFile_ShortcutKey(elm, "shortcut_key")
            .HotKey = LoadFile_HotKey(elm, "hot_key")
        End With

        Return operationItem
    End Function

    ''' <summary>
    ''' Parses the element text into a key code with CShortcutKey.GetKey and reads the win, ctrl,
    ''' shift and alt attributes as Booleans defaulting to False.
    ''' </summary>
    Private Function LoadFile_ShortcutKey(ByVal elm As XmlElement, ByVal name As String) As CShortcutKey
        Dim key As Integer = CShortcutKey.GetKey(ReadElementValue(elm, name))
        Dim winKey As Boolean
        Dim ctrlKey As Boolean
        Dim shiftKey As Boolean
        Dim altKey As Boolean

        ' An Integer used as a condition is True for any nonzero value, so the modifiers are read
        ' whenever GetKey returns nonzero.
        If key Then
            Dim keyElm As XmlElement = ReadElement(elm, name)

            If Not (keyElm Is Nothing) Then
                winKey = ReadElementAttr(keyElm, "win", False)
                ctrlKey = ReadElementAttr(keyElm, "ctrl", False)
                shiftKey = ReadElementAttr(keyElm, "shift", False)
                altKey = ReadElementAttr(keyElm, "alt", False)
            End If
        End If

        ' When the element is absent or the key is zero, all four modifiers keep their Boolean
        ' default of False.
        Return New CShortcutKey(key, winKey, ctrlKey, shiftKey, altKey)
    End Function
    Private Function LoadFile_HotKey(ByVal elm As XmlElement, ByVal name As String) As CHotKey
        Dim key As Integer = CShortcutKey.GetKey(ReadElementValue(elm, name))
        Dim winKey As Boolean
        Dim ctrlKey As Boolean
        Dim shiftKey As Boolean
        Dim altKey As Boolean

        ' Unlike the shortcut key, modifiers here are read only for a key code greater than zero.
        If key > 0 Then
            Dim keyElm As XmlElement = ReadElement(elm, name)

            If Not (keyElm Is Nothing) Then
                winKey = ReadElementAttr(keyElm, "win", False)
                ctrlKey = ReadElementAttr(keyElm, "ctrl", False)
                shiftKey = ReadElementAttr(keyElm, "shift", False)
                altKey = ReadElementAttr(keyElm, "alt", False)
            End If
        End If

        Return New CHotKey(key, winKey, ctrlKey, shiftKey, altKey)
    End Function

    ''' <summary>
    ''' Only one output class exists, so Case Else builds a text file output whatever type was
    ''' parsed, and the parsed type is not used further.
    ''' </summary>
    Private Function LoadFile_OutputItem(ByVal elm As XmlElement, ByVal eventDataFilePath As String) As COutputItem
        Dim outputItemType As COutputItem.EOutputItemType = COutputItem.GetItemType(ReadElementAttr(elm, "type"), COutputItem.EOutputItemType.TextFile)
        Dim outputItem As COutputItem

        Select Case outputItemType
            Case Else
                Dim otfi As New COutputTextFileItem
                With otfi
                    ' The same folder resolution rules as for view and selector items apply here.
                    .VidFilePathSet.FolderPath = ReadElementFolderPath(elm, "folder_path", eventDataFilePath)
                    .VidFilePathSet.VidFileName = ReadElementValue(elm, "file_name", .VidFilePathSet.VidFileName)
                    .Text = ReadElementValue(elm, "text", .Text)
                End With

                outputItem = otfi
        End Select

        With outputItem
            .Use = ReadElementAttr(elm, "use", .Use)
            .Name = ReadElementAttr(elm, "name", .Name)
            .IntervalSec = ReadElementValue(elm, "interval", .IntervalSec)
        End With

        Return outputItem
    End Function

    ''' <summary>
    ''' Returns an absolute path, recognised by a colon or a leading "/", exactly as stored without
    ''' checking it. A relative path is resolved against the event file's folder, and the
    ''' application folder is returned instead when that directory does not exist or the check
    ''' throws. For example, "out" next to an event file resolves to an "out" folder there, or to
    ''' the application folder if none exists.
    ''' </summary>
    Private Function ReadElementFolderPath(ByVal elm As XmlElement, ByVal name As String, ByVal eventDataFilePath As String) As String
        Dim folderPath As String = Common.GetFolderPath(eventDataFilePath)

        Dim path As String = ReadElementValue(elm, name, "")

        ' フルパスの場合 ("/" で始まるのは Mono のフルパス)
        If path.Contains(":") OrElse path.StartsWith("/") Then
            Return path
        End If

        Dim ret As String = Common.GetFullPath(path, folderPath)
        Try
            ' ディレクトリが存在しない場合
            If My.Computer.FileSystem.DirectoryExists(ret) = False Then
                ' アプリケーションフォルダを返す
                ret = My.Application.Info.DirectoryPath
            End If

        Catch ex As Exception
            ' アプリケーションフォルダを返す
            ret = My.Application.Info.DirectoryPath
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Same absolute-path test as ReadElementFolderPath, but the resolved file path is returned
    ''' without any existence check or fallback.
    ''' </summary>
    Private Function ReadElementFilePath(ByVal elm As XmlElement, ByVal name As String, ByVal eventDataFilePath As String) As String
        Dim folderPath As String = Common.GetFolderPath(eventDataFilePath)

        Dim path As String = ReadElementValue(elm, name, "")

        If path.Contains(":") OrElse path.StartsWith("/") Then
            ' フルパスを返す
            Return path
        End If

        Return Common.GetFullPath(path, folderPath)
    End Function

    ''' <summary>
    ''' Creates the target folder if needed and writes all sections in the same order LoadFile reads
    ''' them. Each section element is written even when its list is empty. The path and clean flag
    ''' are updated only after the writer closes without an exception.
    ''' </summary>
    Public Overrides Sub SaveFile(ByVal filePath As String)
        Dim folderPath As String = System.IO.Path.GetDirectoryName(filePath)
        ' GetDirectoryName returns an empty string for a bare file name, and in that case no
        ' folder is created.
        If folderPath.Length > 0 Then
            If My.Computer.FileSystem.DirectoryExists(folderPath) = False Then
                My.Computer.FileSystem.CreateDirectory(folderPath)
            End If
        End If

        Dim wset As XmlWriterSettings = New XmlWriterSettings
        ' UTF8 comes from the imported System.Text.Encoding, and files are indented with tabs.
        wset.Encoding = UTF8
        wset.Indent = True
        wset.IndentChars = ControlChars.Tab

        ' Using closes the writer even when an exception is thrown partway, leaving whatever was
        ' written so far in the file.
        Using wr As XmlWriter = XmlWriter.Create(filePath, wset)
            wr.WriteStartElement(XML_FILE_ROOT_NAME)

            ' A newly constructed CVersion is written, not the version read from the file on load.
            Me.WriteVersion(wr, New CVersion)

            With Me
                Me.WriteElement(wr, "event_name", .Name)
                Me.WriteElement(wr, "event_description", .Description)
            End With

            With Me.mViewList
                wr.WriteStartElement("view")
                For Each view As CView In Me.mViewList
                    Me.SaveFile_View(wr, view, filePath)
                Next
                wr.WriteEndElement()
            End With

            With Me.mNormalSelectorList
                wr.WriteStartElement("normal_selector")
                For Each selector As CSelector In Me.mNormalSelectorList
                    Me.SaveFile_Selector(wr, selector, filePath)
                Next
                wr.WriteEndElement()
            End With

            With Me.mNormalSelectorItemList
                wr.WriteStartElement("normal_selector_item")
                For Each item As CSelectorItem In Me.mNormalSelectorItemList
                    Me.SaveFile_SelectorItem(wr, item, filePath)
                Next
                wr.WriteEndElement()
            End With

            With Me.mPlayerSelectorList
                wr.WriteStartElement("player_selector")
                For Each selector As CSelector In Me.mPlayerSelectorList
                    Me.SaveFile_Selector(wr, selector, filePath)
                Next
                wr.WriteEndElement()
            End With

            With Me.mPlayerSelectorItemList
                wr.WriteStartElement("player_selector_item")
                For Each item As CSelectorItem In Me.mPlayerSelectorItemList
                    Me.SaveFile_SelectorItem(wr, item, filePath)
                Next
                wr.WriteEndElement()
            End With

            With Me.mPlayerItems
                wr.WriteStartElement("player_item")

                Me.WriteElement(wr, "name_id", .NameID)
                Me.WriteElement(wr, "number_id", .NoID)
                Me.WriteElement(wr, "keywords_id", .KeywordsID)
                Me.WriteElement(wr, "groups_id", .GroupsID)

                For Each s As String In .AdditionalIDList
                    Me.WriteElement(wr, "additional_id", s)
                Next

                wr.WriteEndElement()
            End With

            With Me.mPlayerManager
                wr.WriteStartElement("player")

                ' プレイヤーIDリストを取得する
                Dim idList As List(Of String) = GetPlayerItemIDList(Me.mPlayerItems, True)

                Dim playerList As List(Of CPlayer) = .GetPlayerList
                For Each player As CPlayer In playerList
                    wr.WriteStartElement("player")
                    ' The name goes into an attribute, which is why the ID list above leaves out
                    ' the name ID.
                    wr.WriteAttributeString("name", player.Name)

                    For Each s As String In idList
                        ' Each column ID becomes an element name, so IDs must be strings the XML
                        ' writer accepts as names.
                        Me.WriteElement(wr, s, player.Data(Me.mPlayerItems, s))
                    Next

                    wr.WriteEndElement()
                Next

                wr.WriteEndElement()
            End With

            With Me.mOperationItemList
                wr.WriteStartElement("operation")
                For Each operationItem As COperationItem In Me.mOperationItemList
                    Me.SaveFile_OperationItem(wr, operationItem)
                Next
                wr.WriteEndElement()
            End With

            With Me.mOutputItemList
                wr.WriteStartElement("output")
                For Each outputItem As COutputItem In Me.mOutputItemList
                    Me.SaveFile_OutputItem(wr, outputItem, filePath)
                Next
                wr.WriteEndElement()
            End With

            wr.WriteEndElement()
        End Using

        mFilePath = filePath
        mIsChanged = False
    End Sub
    ''' <summary>
    ''' Writes a view's attributes and size, then either its items or its HTML path depending on the
    ''' view type. transparent_color and back_color are written only for ViewItem views.
    ''' </summary>
    Private Sub SaveFile_View(ByVal wr As XmlWriter, ByVal view As CView, ByVal eventDataFilePath As String)
        With view
            wr.WriteStartElement("view")
            wr.WriteAttributeString("use", .Use.ToString)
            wr.WriteAttributeString("name", .Name)
            wr.WriteAttributeString("type", .ViewType.ToString)

            Me.WriteElement(wr, "size_width", .Size.Width)
            Me.WriteElement(wr, "size_height", .Size.Height)
            Select Case .ViewType
                Case CView.EViewType.ViewItem
                    Me.WriteElement(wr, "transparent_color", .TransparentColor.ToArgb.ToString)
                    Me.WriteElement(wr, "back_color", .BackColor.ToArgb.ToString)

                    For Each viewItem As CViewItem In .ViewItemList
                        Me.SaveFile_ViewItem(wr, viewItem, eventDataFilePath)
                    Next

                Case CView.EViewType.HTML
                    ' The HTML path is written relative to the event file's folder, and
                    ' ReadElementFilePath resolves it back on load.
                    Me.WriteElementFilePath(wr, "html_file_path", .HtmlFilePath, eventDataFilePath)

            End Select

            wr.WriteEndElement()
        End With
    End Sub

    ''' <summary>
    ''' Writes the fields every item shares, then the interface-driven text and file fields, then
    ''' the fields specific to the item type. Each written element name matches one read by
    ''' LoadFile_ViewItem.
    ''' </summary>
    Private Sub SaveFile_ViewItem(ByVal wr As XmlWriter, ByVal item As CViewItem, ByVal eventDataFilePath As String)
        wr.WriteStartElement("item")

        With item
            wr.WriteAttributeString("use", .Use.ToString)
            wr.WriteAttributeString("name", .Name)
            wr.WriteAttributeString("type", .ItemType.ToString)

            Me.WriteElement(wr, "location_x", .Location.X)
            Me.WriteElement(wr, "location_y", .Location.Y)
            Me.WriteElement(wr, "size_width", .Size.Width)
            Me.WriteElement(wr, "size_height", .Size.Height)

            Me.WriteElement(wr, "padding_top", .Padding.Top)
            Me.WriteElement(wr, "padding_bottom", .Padding.Bottom)
            Me.WriteElement(wr, "padding_left", .Padding.Left)
            Me.WriteElement(wr, "padding_right", .Padding.Right)

            Me.WriteElement(wr, "use_condition", .UseCondition)
            Me.WriteElement(wr, "condition_1", .Condition1)
            Me.WriteElement(wr, "condition_2", .Condition2)
            Me.WriteElement(wr, "condition_type", .ConditionType.ToString)
            Me.WriteElement(wr, "border_color", .BorderColor.ToArgb.ToString)
            Me.WriteElement(wr, "back_color", .BackColor.ToArgb.ToString)
            ' interval is read back into IntervalSec by LoadFile_ViewItem.
            Me.WriteElement(wr, "interval", .IntervalSec)

            ' IViewItemTextインタフェースかどうか
            If TypeOf item Is IViewItemText Then
                With CType(item, IViewItemText)
                    Me.WriteElement(wr, "alignment", .Alignment.ToString)
                    Me.WriteElement(wr, "word_break", .WordBreak)
                    Me.WriteElement(wr, "font_name", .FontName)
                    Me.WriteElement(wr, "font_size_min", CInt(.FontSizeMin))
                    Me.WriteElement(wr, "font_size_max", CInt(.FontSizeMax))
                    Me.WriteElement(wr, "fore_color", .ForeColor.ToArgb.ToString)
                End With
            End If

            ' IVidFilePathSetインタフェースかどうか
            If TypeOf item Is IVidFilePathSet Then
                With CType(item, IVidFilePathSet)
                    Me.WriteElementFolderPath(wr, "folder_path", .VidFilePathSet.FolderPath, eventDataFilePath)
                    Me.WriteElement(wr, "file_name", .VidFilePathSet.VidFileName)
                End With
            End If

            ' The branches rely on ItemType matching the class: ItemType Text is cast to
            ' CViewTextItem and ImageFile to CViewImageFileItem.
            Select Case item.ItemType
                Case CViewItem.EViewItemType.Text

                    With CType(item, CViewTextItem)
                        Me.WriteElement(wr, "text", .Text)
                    End With

                Case CViewItem.EViewItemType.ImageFile
                    With CType(item, CViewImageFileItem)
                        Me.WriteElement(wr, "image_layout", .ImageLayout.ToString)
                    End With
            End Select

            wr.WriteEndElement()
        End With
    End Sub
    ''' <summary>
    ''' Writes the selector's attributes, name and width, with the width type as an attribute of the
    ''' width element. The items are wrapped in a selector_item element that the loader's descendant
    ''' search passes through.
    ''' </summary>
    Private Sub SaveFile_Selector(ByVal wr As XmlWriter, ByVal selector As CSelector, ByVal eventDataFilePath As String)
        wr.WriteStartElement("selector")

        With selector
            wr.WriteAttributeString("use", .Use.ToString)
            wr.WriteAttributeString("id", .ID)
            Me.WriteElement(wr, "name", .Name)

            ' Width is always written, so LoadFile_Selector always finds a width element in files
            ' saved here.
            Me.WriteElement(wr, "width", .Width.ToString, "type", .WidthType.ToString)
        End With

        With selector.SelectorItemList
            wr.WriteStartElement("selector_item")
            For Each item As CSelectorItem In selector.SelectorItemList
                Me.SaveFile_SelectorItem(wr, item, eventDataFilePath)
            Next
            wr.WriteEndElement()
        End With

        wr.WriteEndElement()
    End Sub
    ''' <summary>
    ''' Writes the fields every item shares, then the fields of the item's class. The class test
    ''' uses exact type equality, so an instance of a subclass of any listed class gets only the
    ''' shared fields.
    ''' </summary>
    Private Sub SaveFile_SelectorItem(ByVal wr As XmlWriter, ByVal item As CSelectorItem, ByVal eventDataFilePath As String)
        wr.WriteStartElement("item")
        With item
            wr.WriteAttributeString("use", .Use.ToString)
            wr.WriteAttributeString("id", .ID)
            wr.WriteAttributeString("type", .ItemType.ToString)

            Me.WriteElement(wr, "name", .Name)

            Me.WriteElement(wr, "auto_height", .AutoHeight)
            ' Height is written only when auto height is off.
            If .AutoHeight = False Then
                Me.WriteElement(wr, "height", .Height)
            End If
        End With

        With item.GetType
            If .Equals(GetType(CSelectorLabelItem)) Then
                With DirectCast(item, CSelectorLabelItem)
                    Me.WriteElement(wr, "text", .Text)
                    Me.WriteElement(wr, "back_color", .BackColor.ToArgb.ToString)
                    Me.WriteElement(wr, "fore_color", .ForeColor.ToArgb.ToString)
                    Me.WriteElement(wr, "height_type", .HeightType.ToString)
                End With

            ElseIf .Equals(GetType(CSelectorSwitchItem)) Then
                With DirectCast(item, CSelectorSwitchItem)
                    Me.WriteElement(wr, "on_back_color", .OnBackColor.ToArgb.ToString)
                    Me.WriteElement(wr, "on_fore_color", .OnForeColor.ToArgb.ToString)
                    Me.WriteElement(wr, "off_back_color", .OffBackColor.ToArgb.ToString)
                    Me.WriteElement(wr, "off_fore_color", .OffForeColor.ToArgb.ToString)

                    ' Each entry is written as its own "text" element in list order, including
                    ' empty strings, which the loader reads back in the same order.
                    For Each s As String In .TextList
                        Me.WriteElement(wr, "text", s)
                    Next
                End With

            ElseIf .Equals(GetType(CSelectorListItem)) Then
                With DirectCast(item, CSelectorListItem)
                    Me.WriteElement(wr, "select_only", .SelectOnly)
                    Me.WriteElement(wr, "group_filter_flag", .GroupFilterFlag)

                    For Each s As String In .TextList
                        Me.WriteElement(wr, "text", s)
                    Next
                End With

            ElseIf .Equals(GetType(CSelectorNumberItem)) Then
                With DirectCast(item, CSelectorNumberItem)
                    Me.WriteElement(wr, "min", .Min)
                    Me.WriteElement(wr, "max", .Max)
                    Me.WriteElement(wr, "initial_value", .InitialValue)
                    Me.WriteElement(wr, "format", .Format)
                End With

            ElseIf .Equals(GetType(CSelectorTextItem)) Then
                With DirectCast(item, CSelectorTextItem)
                    Me.WriteElement(wr, "use_edit_button", .UseEditButton)
                End With

            ElseIf .Equals(GetType(CSelectorTextFileItem)) Then
                With DirectCast(item, CSelectorTextFileItem)
                    Me.WriteElementFolderPath(wr, "folder_path", .VidFilePathSet.FolderPath, eventDataFilePath)
                    Me.WriteElement(wr, "file_name", .VidFilePathSet.VidFileName)
                    Me.WriteElement(wr, "use_open_button", .UseOpenButton)
                End With

            End If
        End With

        wr.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes the attributes, then only the target fields for the operation type, then menu
    ''' visibility and both keys. The element names mirror LoadFile_OperationItem case by case.
    ''' </summary>
    Private Sub SaveFile_OperationItem(ByVal wr As XmlWriter, ByVal item As COperationItem)
        wr.WriteStartElement("item")

        With item
            Dim type As COperationItem.EOperationType = item.OperationType

            wr.WriteAttributeString("use", .Use.ToString)
            wr.WriteAttributeString("name", .Name)
            wr.WriteAttributeString("type", type.ToString)

            Select Case type
                Case COperationItem.EOperationType.FocusPlayer
                    Me.WriteElement(wr, "selector_id", .TargetID)
                Case COperationItem.EOperationType.SwapPlayerName
                    Me.WriteElement(wr, "selector_id1", .TargetID1)
                    Me.WriteElement(wr, "selector_id2", .TargetID2)
                Case COperationItem.EOperationType.ClearPlayerName
                    Me.WriteElement(wr, "selector_id", .TargetID)
                Case COperationItem.EOperationType.ChangePlayerName
                    Me.WriteElement(wr, "selector_id", .TargetID)
                    Me.WriteElement(wr, "value", .Value)
                Case COperationItem.EOperationType.FocusItem
                    Me.WriteElement(wr, "item_id", .TargetID)
                Case COperationItem.EOperationType.SwapItemValue
                    Me.WriteElement(wr, "item_id1", .TargetID1)
                    Me.WriteElement(wr, "item_id2", .TargetID2)
                Case COperationItem.EOperationType.ClearItemValue
                    Me.WriteElement(wr, "item_id", .TargetID)
                Case COperationItem.EOperationType.ChangeItemValue
                    Me.WriteElement(wr, "item_id", .TargetID)
                    Me.WriteElement(wr, "value", .Value)
                Case COperationItem.EOperationType.ChangeItemIndex
                    Me.WriteElement(wr, "item_id", .TargetID)
                    Me.WriteElement(wr, "number", .Number)
                Case COperationItem.EOperationType.ChangeItemNumber
                    Me.WriteElement(wr, "item_id", .TargetID)
                    Me.WriteElement(wr, "number", .Number)
            End Select

            Me.WriteElement(wr, "menu_item_visible", .MenuItemVisible)

            Me.SaveFile_ShortcutKey(wr, "shortcut_key", .ShortcutKey)
            ' The hot key is passed where a CShortcutKey is expected and written with the same
            ' helper under the name hot_key.
            Me.SaveFile_ShortcutKey(wr, "hot_key", .HotKey)
        End With

        wr.WriteEndElement()
    End Sub
    ''' <summary>
    ''' Writes nothing when the key code is zero or negative, so the element is absent and the
    ''' loader falls back to its defaults. A code defined in Keys is written by name, for example
    ''' F1, while a combined value such as Control Or A is not defined and is written as its number.
    ''' Each modifier attribute is written only when it is True.
    ''' </summary>
    Private Sub SaveFile_ShortcutKey(ByVal wr As XmlWriter, ByVal name As String, ByVal shortcutKey As CShortcutKey)
        If shortcutKey.KeyCode <= 0 Then
            Return
        End If

        With shortcutKey
            Dim key As Integer = .KeyCode
            Dim keyText As String = key.ToString
            If [Enum].IsDefined(GetType(Keys), key) Then
                keyText = CType(key, Keys).ToString
            End If

            wr.WriteStartElement(name)

            If .WinKey Then wr.WriteAttributeString("win", .WinKey.ToString)
            If .CtrlKey Then wr.WriteAttributeString("ctrl", .CtrlKey.ToString)
            If .ShiftKey Then wr.WriteAttributeString("shift", .ShiftKey.ToString)
            If .AltKey Then wr.WriteAttributeString("alt", .AltKey.ToString)

            wr.WriteValue(keyText)

            wr.WriteEndElement()
        End With
    End Sub

    Private Sub SaveFile_OutputItem(ByVal wr As XmlWriter, ByVal item As COutputItem, ByVal eventDataFilePath As String)
        wr.WriteStartElement("item")

        With item
            wr.WriteAttributeString("use", .Use.ToString)
            wr.WriteAttributeString("name", .Name)
            wr.WriteAttributeString("type", .ItemType.ToString)

            Me.WriteElement(wr, "interval", .IntervalSec)
        End With

        With item.GetType
            If .Equals(GetType(COutputTextFileItem)) Then
                With DirectCast(item, COutputTextFileItem)
                    Me.WriteElementFolderPath(wr, "folder_path", .VidFilePathSet.FolderPath, eventDataFilePath)
                    Me.WriteElement(wr, "file_name", .VidFilePathSet.VidFileName)
                    Me.WriteElement(wr, "text", .Text)
                End With
            End If
        End With

        wr.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Converts a full folder path into one relative to the event file's folder, so the saved file
    ''' can be moved together with its neighbouring folders.
    ''' </summary>
    Private Sub WriteElementFolderPath(ByVal wr As XmlWriter, ByVal name As String, ByVal folderFullPath As String, ByVal eventDataFilePath As String)
        Dim folderPath As String = Common.GetFolderPath(eventDataFilePath)
        Dim relPath As String = Common.GetRelPath(folderFullPath, folderPath)

        Me.WriteElement(wr, name, relPath)
    End Sub
    ''' <summary>
    ''' Same relative conversion for a single file path, used for the HTML path of HTML views.
    ''' </summary>
    Private Sub WriteElementFilePath(ByVal wr As XmlWriter, ByVal name As String, ByVal fileFullPath As String, ByVal eventDataFilePath As String)
        Dim folderPath As String = Common.GetFolderPath(eventDataFilePath)
        Dim relPath As String = Common.GetRelPath(fileFullPath, folderPath)

        Me.WriteElement(wr, name, relPath)
    End Sub

    ''' <summary>
    ''' Returns the player column IDs in a fixed order: name (unless withOutNameID is True), number,
    ''' keywords and groups when non-empty, then every additional ID. For example, with NoID "no",
    ''' an empty KeywordsID, GroupsID "grp" and additional "x", a call with True returns "no",
    ''' "grp", "x".
    ''' </summary>
    Private Function GetPlayerItemIDList(ByVal playerItems As CPlayerItems, ByVal withOutNameID As Boolean) As List(Of String)
        Dim list As New List(Of String)

        With playerItems
            If withOutNameID = False Then
                list.Add(.NameID)
            End If
            If .NoID.Length > 0 Then
                list.Add(.NoID)
            End If
            If .KeywordsID.Length > 0 Then
                list.Add(.KeywordsID)
            End If
            If .GroupsID.Length > 0 Then
                list.Add(.GroupsID)
            End If

            ' Additional IDs are added without the empty check used above; LoadFile already skips
            ' empty ones when reading them.
            For Each id As String In .AdditionalIDList
                list.Add(id)
            Next
        End With

        Return list
    End Function

    ''' <summary>
    ''' Applies only to files at or below version 1.999.0, where the event name was stored as
    ''' event_title. A newer event_name, read later in LoadFile, overrides it.
    ''' </summary>
    Private Sub Load_1_999_0(ByVal root As XmlElement, ByVal version As CXmlBase.CVersion)
        If version.CheckVersion(1, 999, 0) > 0 Then
            Return
        End If

        Me.Name = ReadElementValue(root, "event_title", Me.Name)
    End Sub

End Class
