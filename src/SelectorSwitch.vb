''' <summary>
''' Shows one selector item as a row of button-style check boxes, one per text from the item, where
''' the checked box's text becomes the control's value. SetSelectorItem rebuilds the table and wires
''' each box to CheckBox_CheckedChanged. That handler recolors the box, records the on box and
''' value, unchecks every other box and raises ValueChanged. Both ChangeValue overloads work only by
''' setting Checked, so every selection passes through that one handler. SetSelectorItem must run
''' first, because the handler reads its on and off colors from the item.
''' </summary>
Public Class SelectorSwitch
    Implements ISelectorItemControl

    Public Event ValueChanged As ISelectorItemControl.ValueChangedEventHandler Implements ISelectorItemControl.ValueChanged
    Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
        RaiseEvent ValueChanged(Me, e)
    End Sub

    Private mSelector As CSelector              '関連するセレクタ
    Private mSelectorItem As CSelectorSwitchItem  '関連するセレクタアイテム
    Private mTable As TableLayoutPanel
    Private mCheckBoxList As New List(Of CheckBox)
    Private mOnCheckBox As CheckBox             'ON状態のチェックボックス 
    Private mValue As String = ""                 '現在の値

    Public ReadOnly Property SelectorID() As String Implements ISelectorItemControl.SelectorID
        Get
            If mSelector IsNot Nothing Then Return mSelector.ID
            Return ""
        End Get
    End Property
    Public ReadOnly Property ItemID() As String Implements ISelectorItemControl.ItemID
        Get
            If mSelectorItem IsNot Nothing Then Return mSelectorItem.ID
            Return ""
        End Get
    End Property
    Public ReadOnly Property Vid() As String Implements ISelectorItemControl.Vid
        Get
            Return Common.GetVid(mSelector, mSelectorItem)
        End Get
    End Property

    Public ReadOnly Property Value() As String Implements ISelectorItemControl.Value
        Get
            Return mValue
        End Get
    End Property

    Public Sub SetSelectorItem(ByVal selector As CSelector, ByVal selectorItem As CSelectorSwitchItem)
        Me.mSelector = selector
        Me.mSelectorItem = selectorItem

        Dim textList As List(Of String) = mSelectorItem.GetTextList()
        ' An empty text list still yields one blank box, so the table always has at least one
        ' column.
        If textList.Count = 0 Then textList.Add("")

        ' Handlers on the old boxes are detached before the list is cleared, because those boxes
        ' are disposed with the old table below.
        For Each chk As CheckBox In mCheckBoxList
            RemoveHandler chk.CheckedChanged, AddressOf CheckBox_CheckedChanged
        Next
        mCheckBoxList.Clear()

        ' The old table stays on screen until the new one is fully built, and is then removed and
        ' disposed.
        Dim oldTable As TableLayoutPanel = mTable

        '新しいテーブルを作成
        Dim col As Integer = textList.Count
        mTable = New TableLayoutPanel
        With mTable
            .Dock = DockStyle.Fill
            .ColumnCount = col
            .Margin = New Padding(0)
            .Padding = New Padding(0)

            '行の作成
            Dim rowStyle As New RowStyle(SizeType.Percent, 100.0F)
            If 0 < .RowStyles.Count Then
                .RowStyles(0) = rowStyle
            Else
                .RowStyles.Add(rowStyle)
            End If

            '列の作成
            Dim width As Single = 100 / col
            For i As Integer = 0 To col - 1
                Dim columnStyle As New ColumnStyle(SizeType.Percent, width)
                ' A style already present at index i is replaced, otherwise one is appended, so
                ' the column style count matches col.
                If i < .ColumnStyles.Count Then
                    .ColumnStyles(i) = columnStyle
                Else
                    .ColumnStyles.Add(columnStyle)
                End If

                Dim chk As New CheckBoxEx
                chk.Appearance = Appearance.Button
                chk.UseVisualStyleBackColor = False
                chk.FlatStyle = FlatStyle.Standard
                chk.AutoSize = False
                chk.Margin = New Padding(0)
                chk.Padding = New Padding(0)

                chk.Dock = DockStyle.Fill
                chk.BackColor = mSelectorItem.OffBackColor
                chk.ForeColor = mSelectorItem.OffForeColor
                chk.TextAlign = ContentAlignment.MiddleCenter
                chk.Text = textList(i)
                chk.UseMnemonic = False
                ' Each box goes in column i of the single row, in the same order as textList and
                ' mCheckBoxList.
                .Controls.Add(chk, i, 0)
                '追加
                Me.mCheckBoxList.Add(chk)
            Next
        End With

        '古いテーブルを削除
        If oldTable IsNot Nothing Then
            Me.Controls.Remove(oldTable)
            oldTable.Dispose()
        End If

        '新しいテーブルを追加
        For Each chk As CheckBox In mCheckBoxList
            ' Handlers are attached only after all boxes exist and sit in the new table, so
            ' building the table raises no ValueChanged.
            AddHandler chk.CheckedChanged, AddressOf CheckBox_CheckedChanged
        Next
        Me.Controls.Add(mTable)
    End Sub

    ''' <summary>
    ''' Focuses the box that is on, else the first box, and does nothing when there are no boxes.
    ''' </summary>
    Public Sub ActionFocus() Implements ISelectorItemControl.ActionFocus
        If mOnCheckBox IsNot Nothing Then
            mOnCheckBox.Focus()

        ElseIf mCheckBoxList.Count > 0 Then
            mCheckBoxList(0).Focus()
        End If
    End Sub

    Public Sub ChangeValue(ByVal value As String) Implements ISelectorItemControl.ChangeValue
        ' Matches on exact text, taking the first box when texts repeat. An unknown value unchecks
        ' all boxes, which clears the value to "" through the handler.
        Dim chk As CheckBox = mCheckBoxList.Find(Function(c) c.Text = value)
        If chk IsNot Nothing Then
            ' An already selected value is left alone, so no second ValueChanged is raised.
            If Not chk.Checked = True Then chk.Checked = True

        Else
            ChangeOffCheckBoxChecked(Nothing)
        End If
    End Sub

    Public Sub ChangeValue(ByVal number As Integer) Implements ISelectorItemControl.ChangeValue
        ' IndexOf gives -1 when no box is on. With 3 boxes: none on and +1 selects index 0; index
        ' 2 and +5 clamps to 2, so nothing changes; index 0 and -1 gives -1, which unchecks
        ' everything.
        Dim oldSelectIndex As Integer = mCheckBoxList.IndexOf(mOnCheckBox)
        Dim newSelectIndex As Integer = Math.Max(-1, Math.Min(mCheckBoxList.Count - 1, oldSelectIndex + number))

        If oldSelectIndex <> newSelectIndex Then
            If 0 <= newSelectIndex Then
                mCheckBoxList(newSelectIndex).Checked = True
            Else
                ChangeOffCheckBoxChecked(Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecks every box except chkOn; passing Nothing unchecks all of them. Each uncheck
    ''' re-enters CheckBox_CheckedChanged.
    ''' </summary>
    Private Sub ChangeOffCheckBoxChecked(ByVal chkOn As CheckBox)
        For Each chk As CheckBox In mCheckBoxList
            If chk Is chkOn Then
                '無視する
            Else
                If chk.Checked Then chk.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Central handler for both user clicks and programmatic Checked changes.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chk As CheckBox = CType(sender, CheckBox)
        If chk.Checked Then
            chk.BackColor = mSelectorItem.OnBackColor
            chk.ForeColor = mSelectorItem.OnForeColor
            ' mOnCheckBox and mValue are set before the others are unchecked. The previous box's
            ' off event then sees it is no longer the on box, so only one ValueChanged is raised
            ' per selection.
            mOnCheckBox = chk
            mValue = chk.Text
            ChangeOffCheckBoxChecked(chk)
            OnValueChanged(New EventArgs)

        Else
            chk.BackColor = mSelectorItem.OffBackColor
            chk.ForeColor = mSelectorItem.OffForeColor
            ' Only unchecking the current on box clears the value. Boxes turned off because
            ' another was selected change only their colors.
            If mOnCheckBox Is chk Then
                mOnCheckBox = Nothing
                mValue = ""
                OnValueChanged(New EventArgs)
            End If
        End If
    End Sub

    Private Sub ActionAutoHeight()
        ' The control's height follows txtHeight's height plus 4 pixels, and is set only when it
        ' differs.
        Dim fitHeight As Integer = txtHeight.Height + 4
        If Me.Height <> fitHeight Then Me.Height = fitHeight
    End Sub

    Private Sub txtHeight_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtHeight.SizeChanged

        ActionAutoHeight()
    End Sub

End Class
