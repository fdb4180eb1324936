' Shared helpers for a WinForms tool: a string splitter, setters that clamp or match values on
' NumericUpDown and ComboBox controls, required-field and ID checks that focus the bad control and
' return a message, and file and folder dialogs. Path helpers convert between full paths and paths
' relative to the executable folder, and several of them fall back to that folder or to the input
' when a path cannot be handled. The VID section builds "{selector.item}" tokens from selector
' lists. GetValue finds such tokens in a format string and replaces them with values from a
' SelectorTable. The load and save dialogs repeat until the chosen path is neither of the two
' settings files that CheckOkFilePath guards against.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' All members are Shared, so the class is used only as a namespace of helpers and holds no state
''' of its own.
''' </summary>
Public Class Common

    ''' <summary>Windowsの既定フォント名</summary>
    Public Const DEFAULT_FONT_NAME As String = "MS UI Gothic"
    ''' <summary>Windowsの既定フォントサイズ</summary>
    Public Const DEFAULT_FONT_SIZE As Single = 16.0F

    ''' <summary>エンコーディング: UTF-8</summary>
    Public Const ENCODING_UTF8 As String = "UTF-8"
    ''' <summary>エンコーディング: Shift_JIS</summary>
    Public Const ENCODING_SJIS As String = "Shift_JIS"

    ''' <summary>ファイルダイアログのフィルタ: イベントデータファイル(*.xml)|*.xml</summary>
    Public Const FILEDIALOG_FILTER_EVENTDATA_XML As String = "イベントデータファイル(*.xml)|*.xml"
    ''' <summary>ファイルダイアログのフィルタ: プレイヤーリストファイル(*.csv)|*.csv</summary>
    Public Const FILEDIALOG_FILTER_PLAYERLIST_CSV As String = "プレイヤーリストファイル(*.csv)|*.csv"
    ''' <summary>ファイルダイアログのフィルタ: テキストリストファイル(*.txt)|*.txt</summary>
    Public Const FILEDIALOG_FILTER_TEXTLIST_TXT As String = "テキストリストファイル(*.txt)|*.txt"

    ''' <summary>ファイル名に使用できない文字</summary>
    Public Const FILE_NAME_NG_CHARS As String = "\/?:*""><|"

    '-------------------------------------------------------------------------------------------

    ''' <summary>VID接頭語</summary>
    Public Const VID_START As String = "{"
    ''' <summary>VID接尾語</summary>
    Public Const VID_END As String = "}"
    ''' <summary>vid区分値</summary>
    Public Const VID_SEPARATOR As String = "."

    '-------------------------------------------------------------------------------------------

    ''' <summary>文字列を区切り文字で分割して文字配列を取得する</summary>
    ''' <param name="expression">分割する文字列</param>
    ''' <param name="delimiter">区切り文字（省略可）</param>
    ''' <param name="limit">配列の要素数の上限（省略可）</param>
    ''' <returns>文字配列</returns>
    Public Shared Function Split(ByVal expression As String, Optional ByVal delimiter As String = " ", Optional ByVal limit As Integer = -1) As String()
        ' With limit 0 the input is emptied, so the search finds nothing and the result is a
        ' single empty element.
        If limit = 0 Then expression = ""

        Dim list As New List(Of String)
        Dim startValue As Integer = 0
        ' A negative limit, the default, never stops the loop, so every delimiter splits.
        ' Consecutive delimiters give empty elements: "a  b" with a space delimiter becomes "a",
        ' "", "b".
        Dim endValue As Integer = expression.IndexOf(delimiter)
        Dim length As Integer
        While (endValue >= 0) '区切り文字の最初の位置が見つかれば繰り返す

            'start～直前の文字列を取得する
            length = endValue - startValue
            ' The slice runs from the current start up to, but not including, the delimiter just
            ' found.
            list.Add(expression.Substring(startValue, length))

            '開始位置を区切り文字の直後にする
            startValue = endValue + 1

            '最大要素数に達したら終了する
            If (limit >= 0) Then
                ' The loop stops one element short of the limit so the remainder goes into the
                ' last slot. With limit 2, "a b c" adds "a", stops, and the tail gives { "a", "b
                ' c" }.
                If (list.Count >= limit - 1) Then
                    Exit While
                End If
            End If

            '区切り文字の位置を検索する
            endValue = expression.IndexOf(delimiter, startValue)
        End While

        'まだ残っている文字列を追加する
        length = expression.Length - startValue
        ' The text after the last delimiter used is always added, so an input with no delimiter
        ' returns a one-element array holding the whole string.
        list.Add(expression.Substring(startValue, length))

        '配列に変換して返す
        Return list.ToArray
    End Function

    ''' <summary>NumericUpDownに値を設定する</summary>
    ''' <param name="num">設定するコントロール</param>
    ''' <param name="value">設定する値</param>
    Public Shared Sub SetNumericUpDownValue(ByVal num As NumericUpDown, ByVal value As Integer)
        ' The value is clamped into the control's range before it is assigned, because
        ' NumericUpDown rejects out-of-range values. With Minimum 0 and Maximum 10, 15 is set as
        ' 10 and -3 as 0.
        num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, value))
    End Sub

    ''' <summary>NumericUpDownに値を設定する</summary>
    ''' <param name="num">設定するコントロール</param>
    ''' <param name="value">設定する値</param>
    Public Shared Sub SetNumericUpDownValue(ByVal num As NumericUpDown, ByVal value As Single)
        ' The Single is converted to Decimal first so that the comparison and the assignment use
        ' the control's own type. Clamping works as in the Integer overload.
        num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, CDec(value)))
    End Sub

    ''' <summary>
    ''' Mono docks a NumericUpDown's text box (Fill) before its buttons (Right), so the box runs under
    ''' the buttons and a right-aligned value is hidden there. Brought to the front, the box docks
    ''' last, beside the buttons. .NET places both itself, so there only the z-order changes.
    ''' </summary>
    Public Shared Sub BringUpDownTextToFront(ByVal parent As Control)
        ' Walks the whole control tree depth first, starting from the given parent.
        For Each ctl As Control In parent.Controls
            ' The test is on the parent's type: a TextBox moves to the front only when it sits
            ' directly inside an UpDownBase.
            If TypeOf parent Is UpDownBase AndAlso TypeOf ctl Is TextBox Then
                ctl.BringToFront()
                ' After the first such TextBox the loop ends, so the remaining children of that
                ' up-down control are not visited.
                Exit For
            End If
            ' Any other child is searched recursively, so up-down controls nested inside panels or
            ' group boxes are also reached.
            BringUpDownTextToFront(ctl)
        Next
    End Sub

    ''' <summary>長方形がディスプレイと重なっているかどうか確認する</summary>
    ''' <param name="rect">チェックする長方形の範囲</param>
    ''' <returns>重なっていればtrue、重なっていなければfalse</returns>
    Public Shared Function CheckIntersectScreen(ByVal rect As Rectangle) As Boolean
        ' Each attached monitor is checked in turn, and the first one that overlaps enough ends
        ' the search.
        For Each scr As Screen In Screen.AllScreens
            Dim rect2 As Rectangle = System.Drawing.Rectangle.Intersect(rect, scr.Bounds)
            ' Overlap counts only when the shared area is at least 16 pixels both wide and high. A
            ' rectangle that touches a screen with a 10-pixel sliver does not count.
            ' Rectangle.Intersect returns an empty rectangle when there is no overlap, and that
            ' fails this test.
            If rect2.Width >= 16 AndAlso rect2.Height >= 16 Then
                Return True
            End If
        Next
        ' No screen overlapped by the required amount, so the rectangle is treated as off screen.
        Return False
    End Function

    ''' <summary>コンボボックスを初期化する：列挙型から</summary>
    ''' <param name="cbo">設定するコンボボックス</param>
    ''' <param name="type">列挙型</param>
    ''' <param name="blankLine">空行を表示するかどうか</param>
    Public Overloads Shared Sub InitComboBox(ByVal cbo As ComboBox, ByVal type As Type, ByVal blankLine As Boolean)

        '一覧データを取得する
        Dim textList As New List(Of String)
        ' Enum.GetValues returns the members in order of their underlying values, and ToString
        ' gives each member's name. That name is therefore what the combo box shows and what
        ' SetComboBoxValue later matches. A type that is not an enum makes GetValues throw.
        For Each value In [Enum].GetValues(type)
            textList.Add(value.ToString)
        Next

        ' The list-based overload does the actual filling, so both overloads behave the same.
        InitComboBox(cbo, textList, blankLine)

    End Sub

    ''' <summary>コンボボックスを初期化する：文字列一覧から</summary>
    ''' <param name="cbo">設定するコンボボックス</param>
    ''' <param name="textList">設定する文字列一覧</param>
    ''' <param name="blankLine">空行を表示するかどうか</param>
    Public Overloads Shared Sub InitComboBox(ByVal cbo As ComboBox, ByVal textList As List(Of String), ByVal blankLine As Boolean)
        With cbo

            '一覧を設定する
            .Items.Clear()
            ' The optional blank entry goes first, at index 0. That makes it the entry selected
            ' below and the fallback that SetComboBoxValue chooses when no item matches.
            If blankLine Then .Items.Add("")
            For Each text As String In textList
                .Items.Add(text)
            Next

            '選択インデックスを設定する
            If .Items.Count > 0 Then .SelectedIndex = 0

        End With
    End Sub

    ''' <summary>コンボボックスに値を設定する</summary>
    ''' <param name="cbo">設定するコンボボックス</param>
    ''' <param name="value">設定する値</param>
    Public Shared Sub SetComboBoxValue(ByVal cbo As ComboBox, ByVal value As String)
        With cbo

            '一覧にある場合は選択する
            Dim n As Integer = .Items.Count
            ' Items are compared by their ToString text, and the first match wins, so duplicate
            ' entries always select the earliest one.
            For i As Integer = 0 To n - 1
                Dim key As String = .Items(i).ToString
                If key = value Then
                    .SelectedIndex = i
                    Exit Sub
                End If
            Next

            '一覧になかった場合は最初を選択する
            If .Items.Count > 0 Then
                ' An unknown value selects index 0, which is the blank entry when InitComboBox
                ' added one. An empty list leaves the selection unchanged.
                .SelectedIndex = 0
            End If

        End With
    End Sub

    ''' <summary>コンボボックスから値を取得する</summary>
    ''' <param name="cbo">値を取得するコンボボックス</param>
    ''' <returns>取得した値</returns>
    Public Shared Function GetComboBoxValue(ByVal cbo As ComboBox) As String
        ' Text is returned rather than SelectedItem, so in an editable combo box, text typed in
        ' but not in the list is returned as well.
        Return cbo.Text
    End Function

    ''' <summary>色変更ダイアログを表示する</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="color">初期色</param>
    ''' <returns>選択した色。キャンセルした場合は初期色を返す</returns>
    Public Shared Function GetDialogResultColor(ByVal frm As Form, ByVal color As Color) As Color
        ' Using disposes the dialog even when the OK branch returns from inside the block.
        Using dlg As New ColorDialog
            With dlg
                .Color = color
                If .ShowDialog(frm) = System.Windows.Forms.DialogResult.OK Then
                    Return .Color
                End If
            End With
        End Using
        Return color
    End Function

    ''' <summary>文字コードを取得する</summary>
    ''' <param name="encoding">文字コード名</param>
    ''' <returns>文字コード。取得できない場合はShift_JISのエンコーディングを返す</returns>
    Public Shared Function GetEncoding(ByVal encoding As String) As Encoding
        ' Only the exact ENCODING_UTF8 name selects UTF-8.
        Select Case encoding
            Case ENCODING_UTF8
                Return System.Text.Encoding.UTF8
            ' Any other name, including an empty string, falls back to Shift_JIS.
            Case Else
                Return System.Text.Encoding.GetEncoding(ENCODING_SJIS)
        End Select
    End Function

    ''' <summary>必須入力項目の入力状態をチェックする</summary>
    ''' <param name="ctl">コントロール</param>
    ''' <param name="name">項目名</param>
    ''' <returns>空＝エラーでない。空以外＝エラーメッセージ</returns>
    Public Shared Function CheckRequiredControl(ByVal ctl As Control, ByVal name As String) As String

        '値が空の場合
        If ctl.Text.Trim.Length = 0 Then
            ' Focus and SelectAll put the cursor on the empty field, so the user can type straight
            ' over it after the message is shown. A text consisting only of spaces counts as empty
            ' because of the Trim above.
            ctl.Focus()
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).SelectAll()
            ElseIf TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).SelectAll()
            End If
            Return String.Format("{0}は入力必須項目です", name)
        End If

        'エラーなし
        Return ""
    End Function

    ''' <summary>IDとして使用できない文字が使用されていないかどうか調べる</summary>
    ''' <param name="ctl">コントロール</param>
    ''' <param name="name">項目名</param>
    ''' <returns>空＝エラーでない。空以外＝エラーメッセージ</returns>
    Public Shared Function CheckIDControl(ByVal ctl As Control, ByVal name As String) As String

        'チェックする
        If CheckID(ctl.Text) = False Then
            ctl.Focus()
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).SelectAll()
            ElseIf TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).SelectAll()
            End If
            ' In the format, {0} is a line break, {1} is the field name and {2} is the list of
            ' banned characters, which are the same three characters that CheckID rejects. The
            ' result is the name line, a blank line, and then the characters.
            Return String.Format("{1}に以下の文字は使用できません{0}{0}{2}", vbCrLf, name, VID_START & VID_END & VID_SEPARATOR)
        End If

        'エラーなし
        Return ""
    End Function

#Region "ファイル操作＆ファイル名・フォルダ名取得"
    '-------------------------------------------------------------------------------------------
    'ファイル操作＆ファイル名・フォルダ名取得
    '-------------------------------------------------------------------------------------------

    ''' <summary>ファイル名に使用できない文字を代替文字に置き換える</summary>
    ''' <param name="fileName">変換するファイル名</param>
    ''' <returns>変換後のファイル名</returns>
    Public Shared Function GetSafeFileName(ByVal fileName As String) As String

        Dim ch As String

        'ファイル名の前後の空白文字を削除する
        fileName = fileName.Trim

        'ファイル名に使用できない文字を代替文字に置き換える
        For i As Integer = 0 To FILE_NAME_NG_CHARS.Length - 1
            ' Each of the nine characters in FILE_NAME_NG_CHARS is replaced by "x" in turn. For
            ' example, "a/b:c" becomes "axbxc".
            ch = FILE_NAME_NG_CHARS(i)
            fileName = fileName.Replace(ch, "x")
        Next

        'ファイル名が空になってしまうことを避ける
        If fileName.Length = 0 Then
            ' A name that was empty or all spaces becomes just "x", so the caller never gets an
            ' empty file name.
            fileName &= "x"
        End If

        'ファイル名を返す
        Return fileName

    End Function

    ''' <summary>パスを完全パスに変換する</summary>
    ''' <param name="path">変換するパス</param>
    ''' <returns>変換後の完全パス</returns>
    Public Shared Function GetFullPath(ByVal path As String) As String
        Dim retStr As String
        Try
            'メモ：ヴァーチャルストアを考慮する必要があるため、実行パスをカレントディレクトリに設定する
            System.Environment.CurrentDirectory = My.Application.Info.DirectoryPath
            ' Changing CurrentDirectory affects the whole process, so relative paths resolved
            ' later anywhere in the program also start from the executable folder.
            retStr = System.IO.Path.GetFullPath(path)
        Catch ex As Exception
            ' If the path cannot be resolved, for example because it has characters that are not
            ' allowed, the input is returned unchanged.
            retStr = path
        End Try
        Return retStr
    End Function

    ''' <summary>パスを完全パスに変換する</summary>
    ''' <param name="relPath">変換する相対パス</param>
    ''' <param name="baseFolderFullPath">基準フォルダの完全パス</param>
    ''' <returns>変換後の完全パス</returns>
    Public Shared Function GetFullPath(ByVal relPath As String, ByVal baseFolderFullPath As String) As String

        '空の場合は基準フォルダをそのまま返す
        If relPath.Length = 0 Then Return baseFolderFullPath

        ' The parts are joined with a backslash without any further checks. For example,
        ' "data\a.xml" with "C:\Tool" gives "C:\Tool\data\a.xml".
        Return String.Format("{0}\{1}", baseFolderFullPath, relPath)

    End Function

    ''' <summary>指定した完全パスを実行フォルダからの相対パスに変換する</summary>
    ''' <param name="fullPath">完全パス</param>
    ''' <returns>変換後のパス。変換できない場合は指定した絶対パスをそのまま返す</returns>
    Public Shared Function GetRelPath(ByVal fullPath As String) As String
        ' Resolves relative to the executable folder, which is the same base that
        ' GetFullPath(path) uses.
        Return GetRelPath(fullPath, My.Application.Info.DirectoryPath)
    End Function

    ''' <summary>指定した完全パスを指定したフォルダからの相対パスに変換する</summary>
    ''' <param name="fullPath">絶対パス</param>
    ''' <param name="baseFolderFullPath">基準フォルダの完全パス</param>
    ''' <returns>変換後のパス。変換できない場合は指定した絶対パスをそのまま返す</returns>
    Public Shared Function GetRelPath(ByVal fullPath As String, ByVal baseFolderFullPath As String) As String

        '空の場合は空を返す
        If fullPath.Length = 0 Then Return fullPath

        '１文字目が¥の場合は絶対パスと判断してそのまま返す
        Dim ch As String
        ' This branch is always entered, because empty input has already returned above.
        If fullPath.Length > 0 Then
            ch = fullPath.Substring(0, 1)
            If ch = "\" Then
                Return fullPath
            End If
        End If

        Try
            ' Example: "C:\Tool\data\a.xml" with base "C:\Tool" becomes "\data\a.xml", and the
            ' leading separator is then removed to give "data\a.xml". A path outside the base
            ' comes back as a full path.
            Dim fullPathNormalized As String = Path.GetFullPath(fullPath)
            ' Replace removes the base folder text wherever it occurs. A path that does not
            ' contain the base comes out as the normalized full path.
            Dim retPath As String = fullPathNormalized.Replace(baseFolderFullPath, "")
            If retPath.Length > 0 Then
                ch = retPath.Substring(0, 1)
                ' Under Mono the separator is "/", which starts every full path: it is removed only
                ' where the base was.
                If ch = "\" OrElse (ch = Path.DirectorySeparatorChar AndAlso retPath <> fullPathNormalized) Then retPath = retPath.Substring(1, retPath.Length - 1)
            End If
            ' A successful conversion returns the normalized form, not the caller's original
            ' string.
            Return retPath
        Catch ex As Exception
        End Try
        ' Only a failure in Path.GetFullPath reaches this line, and it returns the caller's string
        ' unchanged.
        Return fullPath

    End Function

    ''' <summary>パスからフォルダのパスを取得する</summary>
    ''' <param name="filePath">パス</param>
    ''' <returns>フォルダのパス</returns>
    Public Shared Function GetFolderPath(ByVal filePath As String) As String

        Try
            If filePath.Length > 0 Then
                ' Path.GetDirectoryName returns the folder part. For example, "C:\Tool\a.xml"
                ' gives "C:\Tool".
                Return Path.GetDirectoryName(filePath)
            End If
        Catch ex As Exception
        End Try

        ' An empty path, or one that makes GetDirectoryName throw, falls back to the executable
        ' folder, so the dialogs always have a starting folder.
        Return My.Application.Info.DirectoryPath

    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>イベントデータファイルを選択し、そのパスを取得する：読み込み時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期ファイルパス</param>
    ''' <param name="playerListFlag">プレイヤーリストも対象とするならtrue</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Public Shared Function GetLoadEventDataFilePath(ByVal frm As Form, ByVal filePath As String, ByVal playerListFlag As Boolean) As String
        ' The flags choose which filter entries are listed. The event data filter is always listed
        ' here, and the player list filter is added only on request.
        Return GetLoadFilePath(frm, filePath, True, playerListFlag, False)
    End Function

    ''' <summary>プレイヤーリストファイルを選択し、そのパスを取得する：読み込み時use</summary>
    ''' <param name="filePath">パス</param>
    Public Shared Function GetLoadPlayerListFilePath(ByVal frm As Form, ByVal filePath As String) As String
        Return GetLoadFilePath(frm, filePath, False, True, False)
    End Function

    ''' <summary>テキストリストファイルを選択し、そのパスを取得する：読み込み時use</summary>
    ''' <param name="filePath">パス</param>
    Public Shared Function GetLoadTextListFilePath(ByVal frm As Form, ByVal filePath As String) As String
        Return GetLoadFilePath(frm, filePath, False, False, True)
    End Function

    ''' <summary>ファイルを選択し、そのパスを取得する：読み込み時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期ファイルパス</param>
    ''' <param name="eventDataFlag">イベントデータも対象とする場合はtrue</param>
    ''' <param name="playerListFlag">プレイヤーリストも対象とする場合はtrue</param>
    ''' <param name="textListFlag">テキストリストも対象とする場合はtrue</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Private Shared Function GetLoadFilePath(ByVal frm As Form, ByVal filePath As String, ByVal eventDataFlag As Boolean, ByVal playerListFlag As Boolean, ByVal textListFlag As Boolean) As String

        ' The initial value is always overwritten inside the loop, so after cancel the method
        ' returns "", not the original path.
        Dim retPath As String = filePath

        ' The dialog opens again each time from the original filePath folder, and it keeps opening
        ' until the chosen path passes CheckOkFilePath. Cancel returns "", which passes unless a
        ' guarded settings path is itself empty.
        Do

            'ファイルの選択を行う
            retPath = GetLoadFilePathSub(frm, filePath, eventDataFlag, playerListFlag, textListFlag)

            'ファイルの状態をチェックする
            Dim errContent As String = CheckOkFilePath(retPath)
            ' An empty error text means the path is accepted.
            If errContent.Length = 0 Then Exit Do

            ' The warning is owned by frm, so it is modal to the same window as the dialog.
            MessageBox.Show(frm, errContent, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Loop

        Return retPath

    End Function

    ''' <summary>ファイルを選択し、そのパスを取得する：読み込み時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期ファイルパス</param>
    ''' <param name="eventDataFlag">イベントデータも対象とする場合はtrue</param>
    ''' <param name="playerListFlag">プレイヤーリストも対象とする場合はtrue</param>
    ''' <param name="textListFlag">テキストリストも対象とする場合はtrue</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Private Shared Function GetLoadFilePathSub(ByVal frm As Form, ByVal filePath As String, ByVal eventDataFlag As Boolean, ByVal playerListFlag As Boolean, ByVal textListFlag As Boolean) As String
        ' GetFolderPath turns an empty or bad path into the executable folder.
        Dim folderPath As String = GetFolderPath(filePath)

        Using dlg As New OpenFileDialog
            With dlg
                .Filter = GetFileFilter(eventDataFlag, playerListFlag, textListFlag)
                ' FilterIndex is 1-based, so the first entry that GetFileFilter built is
                ' preselected: event data when requested, otherwise player list, otherwise text
                ' list.
                .FilterIndex = 1
                .Multiselect = False
                ' RestoreDirectory puts the process current directory back after the dialog
                ' closes, so browsing does not change the base that relative paths are resolved
                ' against.
                .RestoreDirectory = True
                .InitialDirectory = folderPath
                ' The file name box starts empty, so only the folder is preset for loading.
                .FileName = ""
                Dim result As DialogResult = .ShowDialog(frm)
                If result = Windows.Forms.DialogResult.OK Then
                    Return .FileName
                End If
            End With
        End Using

        Return ""
    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>イベントデータファイルを選択し、そのパスを取得する：保存時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期ファイルパス</param>
    ''' <param name="playerListFlag">プレイヤーリストも対象とするならtrue</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Public Shared Function GetSaveEventDataFilePath(ByVal frm As Form, ByVal filePath As String, ByVal playerListFlag As Boolean) As String
        Return GetSaveFilePath(frm, filePath, True, playerListFlag, False)
    End Function

    ''' <summary>プレイヤーリストファイルを選択し、そのパスを取得する：保存時use</summary>
    ''' <param name="filePath">パス</param>
    Public Shared Function GetSavePlayerListFilePath(ByVal frm As Form, ByVal filePath As String) As String
        Return GetSaveFilePath(frm, filePath, False, True, False)
    End Function

    ''' <summary>テキストリストファイルを選択し、そのパスを取得する：保存時use</summary>
    ''' <param name="filePath">パス</param>
    Public Shared Function GetSaveTextListFilePath(ByVal frm As Form, ByVal filePath As String) As String
        Return GetSaveFilePath(frm, filePath, False, False, True)
    End Function

    ''' <summary>ファイルを選択し、そのパスを取得する：保存時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期フォルダパス</param>
    ''' <param name="eventDataFlag">イベントデータも対象とする場合はtrue</param>
    ''' <param name="playerListFlag">プレイヤーリストも対象とする場合はtrue</param>
    ''' <param name="textListFlag">テキストリストも対象とする場合はtrue</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Private Shared Function GetSaveFilePath(ByVal frm As Form, ByVal filePath As String, ByVal eventDataFlag As Boolean, ByVal playerListFlag As Boolean, ByVal textListFlag As Boolean) As String

        ' The loop works the same as in GetLoadFilePath, but it shows a save dialog.
        Dim retPath As String = filePath

        Do

            'ファイルの選択を行う
            retPath = GetSaveFilePathSub(frm, filePath, eventDataFlag, playerListFlag, textListFlag)

            'ファイルの状態をチェックする
            Dim errContent As String = CheckOkFilePath(retPath)
            If errContent.Length = 0 Then Exit Do

            MessageBox.Show(frm, errContent, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Loop

        Return retPath

    End Function

    ''' <summary>ファイルを選択し、そのパスを取得する：保存時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期フォルダパス</param>
    ''' <param name="eventDataFlag">イベントデータも対象とするならtrue</param>
    ''' <param name="playerListFlag">プレイヤーリストも対象とするならtrue</param>
    ''' <param name="textListFlag">テキストリストも対象とする場合はtrue</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Private Shared Function GetSaveFilePathSub(ByVal frm As Form, ByVal filePath As String, ByVal eventDataFlag As Boolean, ByVal playerListFlag As Boolean, ByVal textListFlag As Boolean) As String
        ' The starting folder comes from the given path, with the same executable-folder fallback
        ' as in the load dialogs.
        Dim folderPath As String = GetFolderPath(filePath)

        Using dlg As New SaveFileDialog
            With dlg
                .Filter = GetFileFilter(eventDataFlag, playerListFlag, textListFlag)
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = folderPath
                If filePath.Length > 0 Then
                    ' The name is prefilled without its extension. The save dialog adds the
                    ' extension of the chosen filter when the user types none.
                    .FileName = Path.GetFileNameWithoutExtension(filePath)
                Else
                    .FileName = ""
                End If
                Dim result As DialogResult = .ShowDialog(frm)
                If result = Windows.Forms.DialogResult.OK Then
                    Return .FileName
                End If
            End With
        End Using

        Return ""
    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>ファイルフィルターを取得する</summary>
    ''' <param name="eventDataFlag">イベントデータも対象とする場合はtrue</param>
    ''' <param name="playerListFlag">プレイヤーリストも対象とする場合はtrue</param>
    ''' <param name="textListFlag">テキストリストも対象とする場合はtrue</param>
    ''' <returns>ファイルフィルター</returns>
    Private Shared Function GetFileFilter(ByVal eventDataFlag As Boolean, ByVal playerListFlag As Boolean, ByVal textListFlag As Boolean) As String

        ' Entries are always added in a fixed order: event data, then player list, then text list.
        Dim filterList As New List(Of String)
        If eventDataFlag Then filterList.Add(FILEDIALOG_FILTER_EVENTDATA_XML)
        If playerListFlag Then filterList.Add(FILEDIALOG_FILTER_PLAYERLIST_CSV)
        If textListFlag Then filterList.Add(FILEDIALOG_FILTER_TEXTLIST_TXT)

        Dim filter As New StringBuilder
        For Each str As String In filterList
            ' The pipe goes between entries only. Event data plus player list gives
            ' "イベントデータファイル(*.xml)|*.xml|プレイヤーリストファイル(*.csv)|*.csv", and all flags false give an
            ' empty filter.
            If filter.Length > 0 Then filter.Append("|")
            filter.Append(str)
        Next

        'フィルタ文字列を返す
        Return filter.ToString()
    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>設定するファイルの状態をチェックする</summary>
    ''' <param name="filePath">設定するファイルパス</param>
    ''' <returns>チェック結果</returns>
    Private Shared Function CheckOkFilePath(ByVal filePath As String) As String

        'ツールの設定ファイルならNG
        If modMain.App.GetConfigFilePath = filePath Then
            ' The comparison is a plain string equality with the path that modMain.App reports.
            ' The message shows the path relative to the executable folder through GetRelPath.
            Return String.Format("{1}{0}ツールの設定を保存しているファイルのため指定できません", vbCrLf, GetRelPath(filePath))
        End If

        'フォームの設定ファイルならNG
        If modMain.App.GetFormSettingsFilePath = filePath Then
            Return String.Format("{1}{0}ツールの状態を保存しているファイルのため指定できません", vbCrLf, GetRelPath(filePath))
        End If

        'OK
        Return ""
    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>テキストファイルを選択し、そのパスを取得する：読み込み時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期フォルダパス</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Public Shared Function GetOpenTextFilePath(ByVal frm As Form, ByVal filePath As String) As String
        ' The folder is chosen as in the other dialogs. The filter adds an "all files" entry after
        ' the text filter.
        Dim folderPath As String = GetFolderPath(filePath)

        Using dlg As New OpenFileDialog
            With dlg
                ' These fixed filter strings do not go through GetFileFilter, and the picked path
                ' does not go through CheckOkFilePath.
                .Filter = "テキストファイル (*.txt)|*.txt|全てのファイル|*.*"
                .FilterIndex = 1
                .Multiselect = False
                .RestoreDirectory = True
                .InitialDirectory = folderPath
                .FileName = ""
                Dim result As DialogResult = .ShowDialog(frm)
                If result = Windows.Forms.DialogResult.OK Then
                    Return .FileName
                End If
            End With
        End Using

        Return ""
    End Function

    ''' <summary>画像ファイルを選択し、そのパスを取得する：読み込み時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期フォルダパス</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Public Shared Function GetOpenImageFilePath(ByVal frm As Form, ByVal filePath As String) As String
        Dim folderPath As String = GetFolderPath(filePath)

        Using dlg As New OpenFileDialog
            With dlg
                .Filter = "画像ファイル (*.bmp;*.jpg;*.gif;*.png)|*.bmp;*.jpg;*.gif;*.png|全てのファイル|*.*"
                .FilterIndex = 1
                .Multiselect = False
                .RestoreDirectory = True
                .InitialDirectory = folderPath
                .FileName = ""
                Dim result As DialogResult = .ShowDialog(frm)
                If result = Windows.Forms.DialogResult.OK Then
                    Return .FileName
                End If
            End With
        End Using

        Return ""
    End Function

    ''' <summary>HTMLファイルを選択し、そのパスを取得する：読み込み時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期フォルダパス</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Public Shared Function GetOpenHtmlFilePath(ByVal frm As Form, ByVal filePath As String) As String
        Dim folderPath As String = GetFolderPath(filePath)

        Using dlg As New OpenFileDialog
            With dlg
                .Filter = "htmlファイル (*.html;*.htm)|*.html;*.htm"
                .FilterIndex = 1
                .Multiselect = False
                .RestoreDirectory = True
                .InitialDirectory = folderPath
                .FileName = ""
                Dim result As DialogResult = .ShowDialog(frm)
                If result = Windows.Forms.DialogResult.OK Then
                    Return .FileName
                End If
            End With
        End Using

        Return ""
    End Function

    '-------------------------------------------------------------------------------------------
    'テキスト保存のファイル

    ''' <summary>テキストファイルを選択し、そのパスを取得する：保存時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期フォルダパス</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Public Shared Function GetSaveTextFilePath(ByVal frm As Form, ByVal filePath As String) As String
        Dim folderPath As String = GetFolderPath(filePath)

        Dim ext As String
        Try
            ' An exception from GetExtension is caught and the extension defaults to ".txt".
            ext = System.IO.Path.GetExtension(filePath).ToLower
        Catch ex As Exception
            ext = ".txt"
        End Try

        Using dlg As New SaveFileDialog
            With dlg
                .Filter = "テキストファイル|*.txt"
                ' The filter has one entry, so every extension maps to index 1.
                Select Case ext
                    Case Else
                        .FilterIndex = 1
                End Select
                .RestoreDirectory = True
                .InitialDirectory = folderPath
                If filePath.Length > 0 Then
                    .FileName = Path.GetFileNameWithoutExtension(filePath)
                Else
                    .FileName = ""
                End If
                Dim result As DialogResult = .ShowDialog(frm)
                If result = Windows.Forms.DialogResult.OK Then
                    Return .FileName
                End If
            End With
        End Using

        Return ""
    End Function

    '-------------------------------------------------------------------------------------------
    '画像保存のファイル


    ''' <summary>イメージ保存ファイルを選択し、そのパスを取得する：保存時use</summary>
    ''' <param name="frm">親フォーム</param>
    ''' <param name="filePath">初期フォルダパス</param>
    ''' <returns>選択したパス。キャンセルした場合は空（""）</returns>
    Public Shared Function GetSaveImageFilePath(ByVal frm As Form, ByVal filePath As String) As String
        Dim folderPath As String = GetFolderPath(filePath)

        Dim ext As String
        Try
            ' The extension is lowercased, so ".GIF" and ".gif" preselect the same filter. An
            ' exception falls back to ".png".
            ext = System.IO.Path.GetExtension(filePath).ToLower
        Catch ex As Exception
            ext = ".png"
        End Try

        Using dlg As New SaveFileDialog
            With dlg
                .Filter = "PNG|*.png|GIF|*.gif|BMP|*.bmp|JPEG|*.jpg"
                ' The indexes follow the order of the filter string: PNG 1, GIF 2, BMP 3, JPEG 4.
                Select Case ext
                    Case ".gif"
                        .FilterIndex = 2
                    Case ".bmp"
                        .FilterIndex = 3
                    ' Only ".jpg" selects JPEG. Any extension not listed, ".jpeg" included, falls
                    ' to PNG.
                    Case ".jpg"
                        .FilterIndex = 4
                    Case Else
                        .FilterIndex = 1
                End Select
                .RestoreDirectory = True
                .InitialDirectory = folderPath
                If filePath.Length > 0 Then
                    .FileName = Path.GetFileNameWithoutExtension(filePath)
                Else
                    .FileName = ""
                End If
                Dim result As DialogResult = .ShowDialog(frm)
                If result = Windows.Forms.DialogResult.OK Then
                    Return .FileName
                End If
            End With
        End Using

        Return ""
    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>データ元マスタから実際のアクセス用のファイルパスを取得する</summary>
    ''' <param name="selectorTable">データ元マスタ</param>
    ''' <param name="folderPath">ファイルが存在するフォルダパス: VID値に含まれる場合は空文字列</param>
    ''' <param name="vidFileName">ファイル名のVID</param>
    ''' <returns>アクセスするファイルパス</returns>
    Public Shared Function GetFilePath(ByVal selectorTable As SelectorTable, ByVal folderPath As String, ByVal vidFileName As String) As String
        Dim retStr As String = folderPath
        ' A backslash is added only when the folder is non-empty and does not already end with
        ' one, so an empty folder leaves the resolved value to supply the whole path.
        If retStr.Length > 0 AndAlso retStr.Substring(retStr.Length - 1, 1) <> "\" Then retStr &= "\"
        ' Escape conversion is off, so backslashes in the resolved name stay as they are. If the
        ' table maps "{face}" to "a", then "C:\img" with "{face}.png" gives "C:\img\a.png".
        retStr &= GetValue(selectorTable, vidFileName, False)
        Return retStr
    End Function

    '-------------------------------------------------------------------------------------------
    'その他

    ''' <summary>イメージレイアウトを取得する</summary>
    ''' <param name="imageLayoutText">イメージレイアウトの文字列表現</param>
    ''' <param name="defaultImageLayout">取得できなかった場合のデフォルト値</param>
    ''' <returns>イメージレイアウト</returns>
    Public Shared Function GetImageLayout(ByVal imageLayoutText As String, ByVal defaultImageLayout As ImageLayout) As ImageLayout

        Try
            ' IsDefined matches member names exactly. A Nothing text makes it throw, and the catch
            ' below turns that into the default.
            If [Enum].IsDefined(GetType(ImageLayout), imageLayoutText) Then
                ' Enum.Parse returns Object, and it is converted to ImageLayout on return.
                Return [Enum].Parse(GetType(ImageLayout), imageLayoutText)
            End If
        Catch ex As Exception
        End Try

        Return defaultImageLayout

    End Function

    ''' <summary>文字の配置を示す値を取得する</summary>
    ''' <param name="alignmentText">文字の配置の文字列表現</param>
    ''' <param name="defaultAlignment">取得できなかった場合のデフォルト値</param>
    ''' <returns>文字の配置を示す値</returns>
    Public Shared Function GetAlignment(ByVal alignmentText As String, ByVal defaultAlignment As ContentAlignment) As ContentAlignment

        Try
            ' This works like GetImageLayout, but with ContentAlignment names such as
            ' "MiddleCenter".
            If [Enum].IsDefined(GetType(ContentAlignment), alignmentText) Then
                Return [Enum].Parse(GetType(ContentAlignment), alignmentText)
            End If
        Catch ex As Exception
        End Try

        Return defaultAlignment

    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>IDとして使用できない文字が使用されていないかどうか調べる</summary>
    ''' <param name="id">チェックするID</param>
    ''' <returns>false:使用できない、true:使用できる</returns>
    Public Shared Function CheckID(ByVal id As String) As Boolean
        ' These three characters are the VID delimiters that GetVid adds and that
        ' GetVidList(format) scans for, so an ID containing one would split or end a token early.
        ' For example, "ab.c" is rejected.
        If id.IndexOf(VID_START) >= 0 Then Return False
        If id.IndexOf(VID_END) >= 0 Then Return False
        If id.IndexOf(VID_SEPARATOR) >= 0 Then Return False
        Return True
    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>全てのVIDを表す値一覧を取得する</summary>
    ''' <param name="eventData">イベントデータ</param>
    ''' <returns>全てのVIDを表す値一覧</returns>
    Public Overloads Shared Function GetAllVidList(ByVal eventData As CEventData) As List(Of String)
        ' True includes the player item IDs under each player selector.
        Return GetVidList(eventData, True)
    End Function

    ''' <summary>アイテムのVIDを表す値一覧を取得する</summary>
    ''' <param name="eventData">イベントデータ</param>
    ''' <returns>アイテムのVIDを表す値一覧</returns>
    Public Overloads Shared Function GetItemVidList(ByVal eventData As CEventData) As List(Of String)
        ' False leaves out player items, so only selector-based VIDs are listed.
        Return GetVidList(eventData, False)
    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>VIDを表す値一覧を取得する</summary>
    ''' <param name="eventData">イベントデータ</param>
    ''' <param name="playerItemFlag">プレイヤーアイテムも対象とするならtrue</param>
    ''' <returns>VIDを表す値一覧</returns>
    Public Overloads Shared Function GetVidList(ByVal eventData As CEventData, ByVal playerItemFlag As Boolean) As List(Of String)
        With eventData

            Dim playerItems As CPlayerItems = Nothing
            ' Without the flag, playerItems stays Nothing, and the five-argument overload then
            ' skips the player item loop.
            If playerItemFlag Then
                playerItems = .PlayerItems
            End If

            ' The event data's four lists are passed on as they are. Building the strings happens
            ' in the overload below.
            Return GetVidList(.NormalSelectorList, .NormalSelectorItemList, .PlayerSelectorList, .PlayerSelectorItemList, playerItems)
        End With
    End Function

    ''' <summary>VIDを表す値一覧を取得する：プレイヤーアイテムは取得しない</summary>
    ''' <param name="normalSelectorList">データ元マスタリスト</param>
    ''' <param name="normalSelectorItemList">基本データ一覧</param>
    ''' <param name="playerSelectorList">データ元マスタリスト（プレイヤー用）</param>
    ''' <param name="playerSelectorItemList">基本データ一覧（プレイヤー用）</param>
    ''' <returns>VIDを表す値一覧</returns>
    Public Overloads Shared Function GetVidList(ByVal normalSelectorList As List(Of CSelector), ByVal normalSelectorItemList As List(Of CSelectorItem), _
                               ByVal playerSelectorList As List(Of CSelector), ByVal playerSelectorItemList As List(Of CSelectorItem)) As List(Of String)

        ' Passing Nothing gives the same result as GetItemVidList for the same lists.
        Return GetVidList(normalSelectorList, normalSelectorItemList, playerSelectorList, playerSelectorItemList, Nothing)

    End Function

    ''' <summary>VIDを表す値一覧を取得する</summary>
    ''' <param name="normalSelectorList">データ元マスタリスト</param>
    ''' <param name="normalSelectorItemList">基本データ一覧</param>
    ''' <param name="playerSelectorList">データ元マスタリスト（プレイヤー用）</param>
    ''' <param name="playerSelectorItemList">基本データ一覧（プレイヤー用）</param>
    ''' <param name="playerItems">プレイヤーアイテムの設定</param>
    ''' <returns>VIDを表す値一覧</returns>
    Public Overloads Shared Function GetVidList(ByVal normalSelectorList As List(Of CSelector), ByVal normalSelectorItemList As List(Of CSelectorItem), _
                                     ByVal playerSelectorList As List(Of CSelector), ByVal playerSelectorItemList As List(Of CSelectorItem), _
                                     ByVal playerItems As CPlayerItems) As List(Of String)

        Dim vidList As New List(Of String)

        'データ元マスタ
        For Each selector As CSelector In normalSelectorList
            Dim selectorID As String = selector.ID
            ' When there is exactly one normal selector, its ID is dropped, so its VIDs read
            ' "{item}" instead of "{selector.item}". With selectors A and B and a shared item x,
            ' the list gets {A.x} and {B.x}. With A alone it gets {x}.
            If normalSelectorList.Count = 1 Then
                selectorID = ""
            End If
            For Each item As CSelectorItem In selector.SelectorItemList
                vidList.Add(GetVid(selectorID, item.ID))
            Next
            ' The shared item list is repeated under every normal selector, after that selector's
            ' own items.
            For Each item As CSelectorItem In normalSelectorItemList
                vidList.Add(GetVid(selectorID, item.ID))
            Next
        Next

        'データ元マスタ《プレイヤー用》
        For Each selector As CSelector In playerSelectorList
            ' Player selectors always keep their ID, even when there is only one of them.
            Dim selectorID As String = selector.ID
            For Each item As CSelectorItem In selector.SelectorItemList
                vidList.Add(GetVid(selectorID, item.ID))
            Next
            For Each item As CSelectorItem In playerSelectorItemList
                vidList.Add(GetVid(selectorID, item.ID))
            Next

            'プレイヤーアイテム
            If playerItems IsNot Nothing Then
                ' Player item IDs are added under each player selector in turn. The list is not
                ' de-duplicated, so repeated IDs give repeated VIDs.
                Dim idList As List(Of String) = playerItems.GetItemIDList
                For Each id As String In idList
                    vidList.Add(GetVid(selectorID, id))
                Next
            End If
        Next

        Return vidList
    End Function

    ''' <summary>セレクターテーブルVID一覧を取得する；IDの前後に{}がつく</summary>
    ''' <param name="selectorList">セレクターのデータ一覧</param>
    ''' <returns>VID一覧</returns>
    Public Overloads Shared Function GetVidList(ByVal selectorList As List(Of CSelector)) As List(Of String)
        Dim vidList As New List(Of String)
        For Each selector In selectorList
            ' These VIDs carry only the selector ID, the same form that GetVid(selector) produces.
            vidList.Add(VID_START & selector.ID & VID_END)
        Next
        Return vidList
    End Function

    ''' <summary>書式からVID一覧を取得する</summary>
    ''' <param name="format">書式</param>
    ''' <returns>VID一覧</returns>
    Private Overloads Shared Function GetVidList(ByVal format As String) As List(Of String)
        Dim vidList As New List(Of String)

        Dim sourceStr As String = format
        ' Scans left to right for a "{" and the first "}" after it. Each token found is cut off,
        ' together with the text before it, so the next search starts after the token.
        Dim i As Integer = sourceStr.IndexOf(VID_START)
        While i >= 0
            ' An unclosed "{" ends the scan, and the text after it is not treated as a token.
            Dim j As Integer = sourceStr.IndexOf(VID_END, i + 1)
            If j < 0 Then Exit While
            Dim vid As String = sourceStr.Substring(i, j + 1 - i)
            vidList.Add(vid)
            ' Only the rest after "}" is kept. "a{x}b{y.z}" yields "{x}" and then "{y.z}". "{a{b}"
            ' yields the single token "{a{b}", and a repeated token appears once for each
            ' occurrence.
            sourceStr = sourceStr.Substring(j + 1, sourceStr.Length - (j + 1))
            i = sourceStr.IndexOf(VID_START)
        End While

        Return vidList
    End Function

    '-------------------------------------------------------------------------------------------

    ''' <summary>データ元マスタのVIDを取得する</summary>
    ''' <param name="selector">データ元マスタ</param>
    ''' <returns>VID</returns>
    Public Overloads Shared Function GetVid(ByVal selector As CSelector) As String
        ' With no item, the VID is "{selectorID}".
        Return GetVid(selector, Nothing)
    End Function

    ''' <summary>データ元マスタと基本データのVIDを取得する</summary>
    ''' <param name="selector">データ元マスタ</param>
    ''' <param name="item">基本データ</param>
    ''' <returns>VID</returns>
    Public Overloads Shared Function GetVid(ByVal selector As CSelector, ByVal item As CSelectorItem) As String
        ' Either argument may be Nothing, and it then counts as an empty ID.
        Dim selectorID As String = If((selector Is Nothing), "", selector.ID)
        Dim itemID As String = If((item Is Nothing), "", item.ID)
        Return GetVid(selectorID, itemID)
    End Function

    ''' <summary>VIDを取得する</summary>
    ''' <param name="selectorID">データ元マスタのID</param>
    ''' <param name="itemID">基本データのID</param>
    ''' <returns>VID</returns>
    Public Overloads Shared Function GetVid(ByVal selectorID As String, ByVal itemID As String) As String
        ' The separator is used only when both IDs are non-empty. For example, "A" and "x" give
        ' "{A.x}".
        If selectorID.Length > 0 AndAlso itemID.Length > 0 Then
            Return VID_START & selectorID & VID_SEPARATOR & itemID & VID_END
        Else
            ' If one ID is empty, the other is wrapped alone, as in "{A}" or "{x}". Two empty IDs
            ' give "{}".
            Return VID_START & selectorID & itemID & VID_END
        End If
    End Function

    ''' <summary>書式を値に変換する</summary>
    ''' <param name="selectorTable">データ元マスタテーブル</param>
    ''' <param name="format">書式</param>
    ''' <param name="convertEscapes">\n, \t, \s を改行・タブ・空白にするか: ファイルパスでは False</param>
    ''' <returns>値</returns>
    ''' <remarks>２回置き換えしているのはVID値に含んでいる場合も考慮して</remarks>
    Public Shared Function GetValue(ByVal selectorTable As SelectorTable, ByVal format As String, Optional ByVal convertEscapes As Boolean = True) As String
        Dim retStr As String = format
        ' Tokens are collected again on each pass, so a value that itself holds a token is
        ' resolved once more. For example, "{a}" with a→"{b}" and b→"z" becomes "{b}" and then
        ' "z". A third level of nesting stays as literal text.
        For j As Integer = 0 To 1
            ' Replace changes every occurrence of a token, so a repeated token is handled in one
            ' step even though it is listed more than once.
            Dim vidList As List(Of String) = GetVidList(retStr)
            For Each vid In vidList
                Dim value As String = selectorTable.GetValue(vid)
                retStr = retStr.Replace(vid, value)
            Next
        Next
        ' The escapes are converted after substitution, so \n, \t and \s inside substituted values
        ' also become CR+LF, tab and space. A file path keeps its backslashes.
        If Not convertEscapes Then Return retStr
        Return retStr.Replace("\n", vbCrLf).Replace("\t", vbTab).Replace("\s", " ")
    End Function

#End Region  'ファイル操作＆ファイル名・フォルダ名取得

End Class
