' Builds a CEventData from a Ver.1 INI settings file whose path is given at construction and kept
' in mFilePath. CreateEventData fills the event in a fixed order: a normal selector with a text
' list item, two player selectors, the player list, four hot-key operations, and one view with its
' text items. Every setting is read through the private INI helpers, which call
' GetPrivateProfileString against mFilePath and use the built-in default when a key or section is
' missing. Missing list files are skipped rather than reported, so an INI with few keys still
' yields an event built from the defaults.
Imports System.Runtime.InteropServices
Imports System.Text

Public Class CVer1IniData

#Region "Field"
    ''' <summary>
    ''' Path of the INI file. Every helper reads from it, and only the constructor sets it.
    ''' </summary>
    Private mFilePath As String
#End Region

#Region "Constructor"
    Public Sub New(ByVal filePath As String)
        Me.mFilePath = filePath
    End Sub
#End Region

#Region "Method"
    ''' <summary>
    ''' Builds a new event on each call. Nothing is cached, so the INI and list files are read again
    ''' every time.
    ''' </summary>
    Public Function CreateEventData() As CEventData
        Dim retEventData As New CEventData()
        With retEventData
            .Name = "Ver.1のイベントデータ"
            .Description = String.Format("Ver.1の初期設定ファイル({0})から作成されました。", IO.Path.GetFileName(Me.mFilePath))

            '汎用セレクター作成
            .NormalSelectorList.Add(New CSelector("Normal", "通常セレクター"))
            With .NormalSelectorItemList
                Dim item As New CSelectorListItem("TextList", "テキストリスト")
                ' GetINIFilePath resolves the value against the application folder and creates the
                ' parent folder if it is missing, so this read can change the disk.
                Dim filePath As String = GetINIFilePath("Application", "TextListFilePath", "テキストリスト.txt")
                ' An empty INI value turns off loading, and a missing file is also skipped. In
                ' both cases the TextList item is still added, with no text list set.
                If filePath.Length > 0 Then
                    If My.Computer.FileSystem.FileExists(filePath) Then
                        Dim textMgr As New CTextManager()
                        textMgr.LoadFile(filePath)
                        item.SetTextList(textMgr.GetTextList)
                    End If
                End If
                .Add(item)
            End With

            '1P2P用プレイヤーセレクター作成
            With .PlayerSelectorList
                Dim sl As CSelector
                Dim selectorItem As CSelectorLabelItem

                ' Builds Player1 and Player2. The same names appear in the {Player1}, {Player2}
                ' and {Player1.Name} placeholder strings below, so keep them in step when
                ' renaming.
                For i As Integer = 1 To 2
                    sl = New CSelector(String.Format("Player{0}", i), String.Format("{0}P", i))
                    selectorItem = New CSelectorLabelItem("Label", "ラベル")
                    selectorItem.Text = String.Format("{0}P", i)
                    ' Each player selector holds one label item that shows "1P" or "2P" in white
                    ' on navy.
                    selectorItem.BackColor = Color.Navy
                    selectorItem.ForeColor = Color.White
                    sl.SelectorItemList.Add(selectorItem)
                    .Add(sl)
                Next
            End With

            'プレイヤーリスト作成
            Dim playerMgr As CPlayerManager = .PlayerManager
            'ファイル名計算しファイル存在チェック
            Dim playerListFilePath As String = GetINIFilePath("Application", "PlayerListFilePath", "プレイヤー名リスト.csv")
            ' AndAlso keeps FileExists from being asked about an empty path when the key is set to
            ' nothing.
            If playerListFilePath.Length > 0 AndAlso
            My.Computer.FileSystem.FileExists(playerListFilePath) Then
                ' The player list is always read as Shift_JIS, whatever the INI says.
                playerMgr.LoadFile(playerListFilePath, Common.GetEncoding("Shift_JIS")) 'エンコーディングは固定
            End If

            '操作項目
            With .OperationItemList
                Dim keyString As String
                Dim operationItem As COperationItem
                For i As Integer = 0 To 3
                    Select Case i
                        Case 0
                            keyString = "AllClearKey"
                            operationItem = New COperationItem("1Pと2Pをクリアする", True, COperationItem.EOperationType.ClearAllPlayers)
                        Case 1
                            keyString = "Focus1PKey"
                            operationItem = New COperationItem("1Pにフォーカスを当てる", True, COperationItem.EOperationType.FocusPlayer, "{Player1}")
                        Case 2
                            keyString = "Focus2PKey"
                            operationItem = New COperationItem("2Pにフォーカスを当てる", True, COperationItem.EOperationType.FocusPlayer, "{Player2}")
                        Case 3
                            keyString = "SwapKey"
                            operationItem = New COperationItem("1Pと2Pを入れ替える", True, COperationItem.EOperationType.SwapPlayerName, "{Player1}", "{Player2}")
                        Case Else
                            keyString = ""
                            operationItem = Nothing
                    End Select
                    If keyString.Length = 0 Then
                        Continue For
                    Else
                        If operationItem Is Nothing Then
                            Continue For
                        Else
                            ' Keys come from the [HotKey] section. A missing or unrecognised key
                            ' string yields a CHotKey for Keys.None, and the operation is still
                            ' added.
                            operationItem.HotKey = GetHotkey(GetINIValue("HotKey", keyString, ""))
                            .Add(operationItem)
                        End If
                    End If
                Next
            End With

            'View
            With .ViewList
                ' Width and height go through the Integer overload of GetINIValue, so missing keys
                ' give a 720 by 40 view.
                Dim viewSize As New Size(GetINIValue("View", "Width", 720), GetINIValue("View", "Height", 40))
                Dim eView As New CView("View", viewSize)
                eView.BackColor = GetINIColor("View", "BackColor", Color.Black)
                Dim viewItemList As New List(Of CViewItem)
                ' At least three items are always tried, even if Count is lower. For example,
                ' Count=5 tries View_0 to View_4, while Count=1 still tries View_0 to View_2.
                Dim itemCount As Integer = Math.Max(3, GetINIValue("View", "Count", 3))
                For i As Integer = 0 To itemCount - 1
                    Dim section As String = String.Format("View_{0}", i)
                    Dim name As String
                    Dim viewItemRectangle As Rectangle
                    Dim textString As String
                    Select Case i
                        Case 0
                            name = "テキスト"
                            viewItemRectangle = New Rectangle(245, 0, 230, 40)
                            textString = "{Normal.TextList}"
                        Case 1
                            name = "1P"
                            viewItemRectangle = New Rectangle(15, 0, 230, 40)
                            textString = "{Player1.Name}"
                        Case 2
                            name = "2P"
                            viewItemRectangle = New Rectangle(475, 0, 230, 40)
                            textString = "{Player2.Name}"
                        ' Items past index 2 have no built-in name, so they appear only when their
                        ' View_n section gives a Name. Their default box is 0,0,10,10 and their
                        ' text is empty.
                        Case Else
                            name = ""
                            viewItemRectangle = New Rectangle(0, 0, 10, 10)
                            textString = ""
                    End Select
                    name = GetINIValue(section, "Name", name)
                    ' An empty Name drops the item, and that includes a Name key that is present
                    ' but blank. This is also how any of the three default items can be removed.
                    If name.Length = 0 Then Continue For
                    Dim left As Integer = GetINIValue(section, "Left", viewItemRectangle.Left)
                    Dim top As Integer = GetINIValue(section, "Top", viewItemRectangle.Top)
                    Dim width As Integer = GetINIValue(section, "Width", viewItemRectangle.Width)
                    Dim height As Integer = GetINIValue(section, "Height", viewItemRectangle.Height)
                    Dim viewItem As New CViewTextItem(name, New Point(left, top), New Size(width, height), textString)
                    Try
                        ' TextAlign is read as the integer value of ContentAlignment, with the
                        ' current alignment as the default. Any exception is swallowed, leaving
                        ' the current alignment in place.
                        viewItem.Alignment = CType(GetINIValue(section, "TextAlign", CType(viewItem.Alignment, Integer)), ContentAlignment)
                    Catch ex As Exception
                    End Try
                    viewItem.FontName = GetINIValue(section, "FontName", viewItem.FontName)
                    viewItem.FontSizeMin = GetINIValue(section, "FontSizeMin", viewItem.FontSizeMin)
                    viewItem.FontSizeMax = GetINIValue(section, "FontSizeMax", viewItem.FontSizeMax)
                    ' ForeColor is stored as a signed ARGB integer, not a colour name. The default
                    ' is the item's current colour passed through ToArgb; for example, opaque
                    ' white is -1.
                    viewItem.ForeColor = Color.FromArgb(GetINIValue(section, "ForeColor", viewItem.ForeColor.ToArgb))
                    viewItemList.Add(viewItem)
                Next
                ' The list is handed to the view only once it is complete. The view is then added
                ' as the single view this method creates.
                eView.SetViewItemList(viewItemList)
                .Add(eView)
            End With
        End With
        Return retEventData
    End Function
#End Region

#Region "is-version111"
#Region "Api宣言"
    ''' <summary>
    ''' ini型ファイルから情報を取得する
    ''' </summary>
    ''' <param name="lpAppName">セクション名</param>
    ''' <param name="lpKeyName">キー名</param>
    ''' <param name="lpDefault">キーがない場合に返す文字列</param>
    ''' <param name="lpReturnedString">取得した文字列を受け取る変数</param>
    ''' <param name="nSize">lpReturnedStringの文字列バッファサイズ(byte)</param>
    ''' <param name="lpFileName">ini型ファイル</param>
    <DllImport("KERNEL32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function GetPrivateProfileString(ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As StringBuilder, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer
    End Function
#End Region

    ''' <summary>
    ''' Maps an INI key text to a hot key. "F1" to "F24" give function keys, a single digit or
    ''' letter gives that key, and anything else gives Keys.None. The input is upper-cased first, so
    ''' "f5" becomes "F5", Val("5") = 5, and Keys.F1 + 4 is F5. A lone "F" is taken as the letter
    ''' key F, while "F25" or "FX" falls through to Keys.None.
    ''' </summary>
    Private Function GetHotkey(ByVal keyString As String) As CHotKey
        keyString = UCase(keyString)
        Dim num, keyCode As Integer
        Dim length As Integer = keyString.Length
        If 1 < length Then
            If keyString.Substring(0, 1) <> "F" Then Return New CHotKey(System.Windows.Forms.Keys.None)
            num = Val(keyString.Substring(1, keyString.Length - 1))
            Select Case num
                Case 1 To 24
                    'F1キー=70HからF24キー=87H
                    Return New CHotKey(System.Windows.Forms.Keys.F1 + (num - 1))
            End Select
        ElseIf length = 1 Then
            '英数1桁以内
            keyCode = Asc(keyString)
            Select Case keyCode
                ' Digit and capital-letter character codes equal their Keys values, so the code is
                ' passed on unchanged.
                Case 48 To 57
                    '0～9
                    Return New CHotKey(keyCode)
                Case 65 To 90
                    'A～Z
                    Return New CHotKey(keyCode)
            End Select
        End If
        Return New CHotKey(System.Windows.Forms.Keys.None)
    End Function

    ''' <summary>
    ''' This is the single call into GetPrivateProfileString behind every typed reader. The
    ''' StringBuilder capacity is the buffer size, so values longer than buffSize - 1 characters
    ''' come back truncated.
    ''' </summary>
    Private Function GetINIString(ByVal sectionName As String, ByVal keyName As String,
                           ByVal defaultValue As String, Optional ByVal buffSize As Integer = 256) As String
        '文字列取得用
        Dim ret As New StringBuilder
        ret.Capacity = buffSize

        'GetPrivateProfileStringの戻り値
        Dim returnValue As Integer
        '関数呼び出し
        returnValue = GetPrivateProfileString(
            sectionName,
            keyName,
            defaultValue,
            ret, ret.Capacity,
            mFilePath)

        Return ret.ToString
    End Function

    ''' <summary>
    ''' Returns "" when the key is missing.
    ''' </summary>
    Private Function GetINIValue(ByVal sectionName As String, ByVal keyName As String) As String
        Return GetINIString(sectionName, keyName, "")
    End Function

    Private Function GetINIValue(ByVal sectionName As String, ByVal keyName As String,
                                 ByVal defaultValue As String, Optional ByVal buffSize As Integer = 256) As String
        Return GetINIString(sectionName, keyName, defaultValue, buffSize)
    End Function

    ''' <summary>
    ''' The Integer default is passed to GetINIString as text, so a missing key returns that text
    ''' and parses back to the default. When TryParse fails, Val reads the leading number: "12px"
    ''' gives 12 and "abc" gives 0. A result too large for Integer raises an exception, which is
    ''' caught and turned into 0.
    ''' </summary>
    Private Function GetINIValue(ByVal sectionName As String, ByVal keyName As String,
                                 ByVal defaultValue As Integer) As Integer
        Dim iniValue As String = GetINIString(sectionName, keyName, defaultValue)
        Dim ret As Integer
        Try
            If Not Integer.TryParse(iniValue, ret) Then
                ret = Val(iniValue)
            End If
        Catch ex As Exception
            ret = 0
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Same pattern as the Integer reader. The default round-trips through ToString and TryParse
    ''' under the current culture.
    ''' </summary>
    Private Function GetINIValue(ByVal sectionName As String, ByVal keyName As String,
                                 ByVal defaultValue As Single) As Single
        Dim iniValue As String = GetINIString(sectionName, keyName, defaultValue.ToString)
        Dim ret As Single
        Try
            If Not Single.TryParse(iniValue, ret) Then
                ret = Val(iniValue)
            End If
        Catch ex As Exception
            ret = 0
        End Try
        Return ret
    End Function

    Private Function GetINIValue(ByVal sectionName As String, ByVal keyName As String,
                                 ByVal defaultValue As Double) As Double
        Dim iniValue As String = GetINIString(sectionName, keyName, defaultValue.ToString)
        Dim ret As Double
        Try
            If Not Double.TryParse(iniValue, ret) Then
                ret = Val(iniValue)
            End If
        Catch ex As Exception
            ret = 0
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Falls back to Val when Decimal.TryParse fails, reading the leading number of the text.
    ''' </summary>
    Private Function GetINIValue(ByVal sectionName As String, ByVal keyName As String,
                                 ByVal defaultValue As Decimal) As Decimal
        Dim iniValue As String = GetINIString(sectionName, keyName, defaultValue.ToString)
        Dim ret As Decimal
        If Not Decimal.TryParse(iniValue, ret) Then
            ret = Val(iniValue)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Only the first character decides. T, Y, O, G, 1 or - means True, in either case, and
    ''' anything else means False; so "Yes" is True and "No" is False. A missing key returns the
    ''' default's ToString, "True" or "False", which maps back to the default. A key with an empty
    ''' value gives False.
    ''' </summary>
    Private Function GetINIValue(ByVal sectionName As String, ByVal keyName As String,
                                 ByVal defaultValue As Boolean) As Boolean
        Dim val As String = GetINIString(sectionName, keyName, defaultValue.ToString)
        Dim ret As Boolean
        If val.Length = 0 Then Return False
        Select Case val.Substring(0, 1).ToUpper
            Case "T", "Y", "O", "G", "1", "-"
                ret = True
            Case Else
                ret = False
        End Select
        Return ret
    End Function

    ''' <summary>
    ''' Resolves the value against the application folder, so relative entries land under it and
    ''' absolute ones are kept. With makeFolder the folder is created if missing. An empty value
    ''' returns "" and creates nothing.
    ''' </summary>
    Private Function GetINIFolderPath(ByVal sectionName As String, ByVal keyName As String,
                           ByVal defaultValue As String, Optional ByVal makeFolder As Boolean = True, Optional ByVal buffSize As Integer = 256) As String
        Dim value As String = GetINIString(sectionName, keyName, defaultValue)
        If value = "" Then Return ""
        ' The trailing backslash makes Uri treat the application folder as a directory. Without
        ' it, the last folder name would be replaced by the relative value.
        Dim baseUri As New Uri(My.Application.Info.DirectoryPath & "\")
        Dim targetUri As New Uri(baseUri, value)
        Dim retFolderPath As String = targetUri.LocalPath
        If makeFolder Then
            If Not My.Computer.FileSystem.DirectoryExists(retFolderPath) Then
                My.Computer.FileSystem.CreateDirectory(retFolderPath)
            End If
        End If
        Return retFolderPath
    End Function

    Private Function GetINIFilePath(ByVal sectionName As String, ByVal keyName As String,
                           ByVal defaultValue As String, Optional ByVal buffSize As Integer = 256) As String
        Dim value As String = GetINIString(sectionName, keyName, defaultValue)
        If value = "" Then Return ""
        Dim baseUri As New Uri(My.Application.Info.DirectoryPath & "\")
        Dim targetUri As New Uri(baseUri, value)
        Dim ret As String = targetUri.LocalPath
        ' The parent folder of the file is created, not the file itself, so later FileExists
        ' checks can still fail.
        Dim folderPath As String = IO.Path.GetDirectoryName(ret)
        If Not My.Computer.FileSystem.DirectoryExists(folderPath) Then
            My.Computer.FileSystem.CreateDirectory(folderPath)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Accepts four forms: a decimal Win32 value, a hex value after &amp;H or 0x, an r,g,b triple,
    ''' or anything ColorTranslator.FromHtml takes, such as #RRGGBB or a colour name. An empty value
    ''' or any parse error returns defaultColor.
    ''' </summary>
    Private Function GetINIColor(ByVal sectionName As String, ByVal keyName As String, ByVal defaultColor As Color) As Color
        Try
            'Windows Color Value
            Dim winColorString As String = GetINIString(sectionName, keyName, "")
            If winColorString = "" Then Return defaultColor
            Dim winColorValue As Integer
            If Integer.TryParse(winColorString, winColorValue) Then
                ' Win32 values hold red in the low byte, so 255 is red and 16711680 is blue.
                Return ColorTranslator.FromWin32(winColorValue)
            End If

            '0xCCCCCCCC
            '&HCCCCCCCC
            If UCase(Microsoft.VisualBasic.Left(winColorString, 2)) = "&H" OrElse LCase(Microsoft.VisualBasic.Left(winColorString, 2)) = "0x" Then
                ' Exactly six hex digits after the prefix are used and read as a Win32 value, so
                ' "0x0000FF" gives red. Extra digits are ignored, and fewer than six throw, which
                ' the Catch turns into defaultColor.
                Dim preHtmlColorValue As String = winColorString.Substring(2, 6)
                winColorValue = Convert.ToInt32(preHtmlColorValue, 16)
                Return ColorTranslator.FromWin32(winColorValue)
            End If

            '255,0,0
            If InStr(winColorString, ",") >= 1 Then
                Dim parts() As String = winColorString.Split(","c)
                ' Each part must fit in a Byte, so "300,0,0" throws and returns defaultColor.
                ' Parts after the third are ignored.
                If 3 <= parts.Length Then
                    Dim r, g, b As Byte
                    r = CType(parts(0), Byte)
                    g = CType(parts(1), Byte)
                    b = CType(parts(2), Byte)
                    Return Color.FromArgb(r, g, b)
                Else
                    Return defaultColor
                End If
            End If

            Return ColorTranslator.FromHtml(winColorString)
        Catch ex As Exception
            Return defaultColor
        End Try
    End Function
#End Region

End Class
