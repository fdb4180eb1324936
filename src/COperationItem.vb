''' <summary>
''' Holds one user-defined operation: its kind, up to two target IDs, a text value and a number,
''' whether it shows as a menu item, and its shortcut and hot keys. Shared helpers convert an
''' EOperationType to its display text or from its enum name. Other shared helpers fill, select and
''' read a ComboBox whose items are KeyValuePair entries of type and text. Clone produces an
''' independent copy with fresh key objects, and ToString writes every field as Name=Value lines.
''' </summary>
Public Class COperationItem

    Private mUse As Boolean = True                                      ' 使用するフラグ
    Private mName As String = "操作n"                                   ' 操作項目の名前
    Private mOperationType As EOperationType = EOperationType.Unset     ' 操作の種類
    Private mTargetID As String = ""                                    ' 操作対象の項目ID (1つ目)
    Private mTargetID2 As String = ""                                   ' 操作対象の項目ID (2つ目)
    Private mValue As String = ""                                       ' 操作値

    Private mNumber As Integer = 0                                      ' 数値

    Private mMenuItemVisible As Boolean = False                         ' メニュー項目に表示するかどうか
    Private mShortcutKey As CShortcutKey = New CShortcutKey()           ' ショートカットキー
    ''' <summary>
    ''' Each new item gets its own hot key object, built with Keys.None.
    ''' </summary>
    Private mHotKey As CHotKey = New CHotKey()                          ' ホットキー

    Public Shared Function GetOperationTypeText(ByVal operationType As EOperationType) As String
        ' 操作の種類を表す文字列を返す
        Select Case (operationType)
            Case EOperationType.ClearAllPlayers : Return "全てのプレイヤー名をクリアする"
            Case EOperationType.ClearAllItems : Return "全ての項目の値をクリアする"

            Case EOperationType.FocusPlayer : Return "プレイヤーにフォーカスを移動する"
            Case EOperationType.SwapPlayerName : Return "プレイヤー名を入れ替える"
            Case EOperationType.ClearPlayerName : Return "プレイヤー名をクリアする"
            Case EOperationType.ChangePlayerName : Return "プレイヤー名を変更する"

            Case EOperationType.FocusItem : Return "項目にフォーカスを移動する"
            Case EOperationType.SwapItemValue : Return "項目の値を入れ替える"
            Case EOperationType.ClearItemValue : Return "項目の値をクリアする"
            Case EOperationType.ChangeItemValue : Return "項目の値を変更する"
            Case EOperationType.ChangeItemIndex : Return "項目の値を切り替える"
            Case EOperationType.ChangeItemNumber : Return "項目の値を増減する"

        End Select
        ' Unset and the three Application values have no case and get an empty string.
        ' InitComboBoxItems relies on that to keep them out of the list.
        Return ""
    End Function
    Public Shared Function GetOperationType(ByVal typeText As String, ByVal defaultType As EOperationType) As EOperationType
        ' 文字列に対応する操作の種類を返す (取得できない場合はデフォルト値を返す)
        Try
            ' IsDefined with a string matches enum names exactly, so "FocusItem" parses but
            ' "focusitem" or a numeric string such as "3" returns defaultType. A Nothing argument
            ' throws, is caught, and also returns defaultType.
            If (System.Enum.IsDefined(GetType(EOperationType), typeText)) Then
                Return CType([Enum].Parse(GetType(EOperationType), typeText), EOperationType)

            End If
        Catch ex As Exception
        End Try
        Return defaultType
    End Function
    Public Shared Sub InitComboBoxItems(ByVal cbo As ComboBox)
        ' ComboBox の要素を初期化する
        With cbo
            .Items.Clear()
            ' Enum.GetValues yields values in ascending order, which here is declaration order, so
            ' the list runs from ClearAllPlayers to ChangeItemNumber.
            For Each value As Object In System.Enum.GetValues(GetType(EOperationType))
                Dim operationType As EOperationType = CType(value, EOperationType)
                Dim itemText As String = GetOperationTypeText(operationType)
                If (itemText.Length > 0) Then
                    ' Key は操作の種類, Value は表示項目
                    Dim pair As New KeyValuePair(Of EOperationType, String)(operationType, itemText)
                    .Items.Add(pair)

                End If
            Next
            ' Both names refer to KeyValuePair properties, so the box shows the text while each
            ' item keeps its enum in Key.
            .DisplayMember = "Value"
            .ValueMember = "Key"
            ' Selects the first entry, ClearAllPlayers. This needs a non-empty list, which holds
            ' as long as at least one type has text.
            .SelectedIndex = 0
        End With
    End Sub
    Public Shared Sub SetComboBoxItem(ByVal cbo As ComboBox, ByVal operationType As EOperationType)
        ' 指定した操作の項目を選択する
        With cbo
            Dim iCount As Integer = .Items.Count
            Dim idx As Integer
            ' Searches by Key. Items must be the KeyValuePair entries added by InitComboBoxItems,
            ' or the cast throws.
            For idx = 0 To iCount - 1
                If (CType(.Items(idx), KeyValuePair(Of EOperationType, String)).Key = operationType) Then
                    .SelectedIndex = idx
                    Exit Sub

                End If
            Next
            ' Falls back to the first entry when the type is not listed, for example Unset or
            ' ApplicationSaveFile.
            .SelectedIndex = 0
        End With
    End Sub
    Public Shared Function GetComboBoxItem(ByVal cbo As ComboBox) As EOperationType
        ' 現在選択している項目を返す
        Try
            ' A failed cast of the selected item, such as an item that is not a pair, yields
            ' Unset.
            Return CType(cbo.SelectedItem, KeyValuePair(Of EOperationType, String)).Key
        Catch ex As Exception
            Return EOperationType.Unset
        End Try
    End Function

    Public Property Use() As Boolean
        Get
            Return mUse
        End Get
        Set(ByVal Value As Boolean)
            mUse = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property
    Public Property OperationType() As EOperationType
        ' 操作の種類
        Get
            Return mOperationType
        End Get
        Set(ByVal value As EOperationType)
            mOperationType = value
        End Set
    End Property
    Public Property TargetID() As String
        ' 操作対象の項目ID (1つ目)
        Get
            Return mTargetID
        End Get
        Set(ByVal value As String)
            mTargetID = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same field as TargetID under a second name, so setting either one changes both.
    ''' </summary>
    Public Property TargetID1() As String
        ' 操作対象の項目ID (互換用)
        Get
            Return mTargetID
        End Get
        Set(ByVal value As String)
            mTargetID = value
        End Set
    End Property
    Public Property TargetID2() As String
        ' 操作対象の項目ID (2つ目)
        Get
            Return mTargetID2
        End Get
        Set(ByVal value As String)
            mTargetID2 = value
        End Set
    End Property
    Public Property Value() As String
        ' 操作値
        Get
            Return mValue
        End Get
        Set(ByVal value As String)
            mValue = value
        End Set
    End Property
    Public Property Number() As Integer
        ' 数値
        Get
            Return mNumber
        End Get
        Set(ByVal value As Integer)
            mNumber = value
        End Set
    End Property
    Public Property MenuItemVisible() As Boolean
        ' メニュー項目に表示するかどうか
        Get
            Return mMenuItemVisible
        End Get
        Set(ByVal value As Boolean)
            mMenuItemVisible = value
        End Set
    End Property
    Public Property ShortcutKey() As CShortcutKey
        ' ショートカットキー
        Get
            Return mShortcutKey
        End Get
        Set(ByVal value As CShortcutKey)
            mShortcutKey = value
        End Set
    End Property
    Public Property HotKey() As CHotKey
        ' ホットキー
        Get
            Return mHotKey
        End Get
        Set(ByVal value As CHotKey)
            mHotKey = value
        End Set
    End Property

    ''' <summary>
    ''' Values are numbered from 0 in declaration order, so Unset is 0 and is the default of a new
    ''' field. GetOperationType and ToString work by name, not by number.
    ''' </summary>
    Public Enum EOperationType
        ' 操作の種類
        Unset

        ' (アプリケーション)
        ApplicationNewFile
        ApplicationOpenFile
        ApplicationSaveFile

        ' (全てのプレイヤー, 全ての項目)
        ClearAllPlayers             ' 全てのプレイヤー名をクリアする
        ClearAllItems               ' 全ての項目の値をクリアする

        ' (プレイヤー項目)
        FocusPlayer                 ' プレイヤーにフォーカスを移動する
        SwapPlayerName              ' プレイヤー名を入れ替える
        ClearPlayerName             ' プレイヤー名をクリアする
        ChangePlayerName            ' プレイヤー名を変更する

        ' (データ項目)
        FocusItem                   ' 項目にフォーカスを移動する
        SwapItemValue               ' 項目の値を入れ替える
        ClearItemValue              ' 項目の値をクリアする
        ChangeItemValue             ' 項目の値を変更する
        ChangeItemIndex             ' 項目の値を切り替える
        ChangeItemNumber            ' 項目の値を増減する

    End Enum

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Missing target IDs default to empty strings, and all other fields keep their initial values.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal menuItemVisible As Boolean, ByVal operationType As EOperationType)
        Me.New(name, menuItemVisible, operationType, "", "")
    End Sub
    Public Sub New(ByVal name As String, ByVal menuItemVisible As Boolean, ByVal operationType As EOperationType, ByVal targetID As String)
        Me.New(name, menuItemVisible, operationType, targetID, "")
    End Sub
    ''' <summary>
    ''' Use, Value, Number and both keys are not set here and keep their field defaults.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal menuItemVisible As Boolean, ByVal operationType As EOperationType, ByVal targetID1 As String, ByVal targetID2 As String)
        mName = name
        mMenuItemVisible = menuItemVisible
        mOperationType = operationType
        mTargetID = targetID1
        mTargetID2 = targetID2
    End Sub

    Public Function Clone() As COperationItem
        ' 自身と同じ値を持つインスタンスを返す
        Dim cloneObj As New COperationItem()
        With cloneObj
            .Use = mUse
            .Name = mName
            .MenuItemVisible = mMenuItemVisible
            .OperationType = mOperationType
            .TargetID = mTargetID
            .TargetID2 = mTargetID2
            .Value = mValue
            .Number = mNumber
            ' Keys are rebuilt from their Key values instead of being shared. The clone's hot key
            ' therefore starts unregistered, and changing one item's keys leaves the other's
            ' alone.
            .ShortcutKey = New CShortcutKey(mShortcutKey.Key)
            .HotKey = New CHotKey(mHotKey.Key)
        End With
        Return cloneObj
    End Function
    Public Overrides Function ToString() As String
        Dim stText As New System.Text.StringBuilder()
        ' TargetID is written as TargetID1, and the key lines use the key objects' own ToString.
        stText.AppendLine(String.Format("Use={0}", mUse))
        stText.AppendLine(String.Format("Name={0}", mName))
        stText.AppendLine(String.Format("Type={0}", mOperationType.ToString()))
        stText.AppendLine(String.Format("TargetID1={0}", mTargetID))
        stText.AppendLine(String.Format("TargetID2={0}", mTargetID2))
        stText.AppendLine(String.Format("Value={0}", mValue))
        stText.AppendLine(String.Format("Number={0}", mNumber))
        stText.AppendLine(String.Format("MenuItemVisible={0}", mMenuItemVisible))
        stText.AppendLine(String.Format("ShortcutKey={0}", mShortcutKey.ToString()))
        stText.AppendLine(String.Format("HotKey={0}", mHotKey.ToString()))
        Return stText.ToString()
    End Function

End Class
