
''' <summary>
''' Edits the text display settings of an IViewItemText: alignment, word breaking, font name,
''' minimum and maximum font size, and fore colour. InitControls fills the combo boxes first.
''' SetViewItemText then copies an item's values into the controls, and GetViewItemText writes the
''' edited values back. The two ValueChanged handlers keep the minimum font size at or below the
''' maximum.
''' </summary>
Public Class ViewItemTextControl

#Region "初期化"

    ''' <summary>
    ''' Call this before SetViewItemText, because SetComboBoxValue can only select entries the combo
    ''' boxes already hold.
    ''' </summary>
    Public Sub InitControls(fontNameList As List(Of String))
        ' コントロールの初期化
        Common.InitComboBox(cboFontName, fontNameList, False)
        Common.InitComboBox(cboAlignment, GetType(ContentAlignment), False)

        '初期値を設定
        Common.SetComboBoxValue(cboFontName, Common.DEFAULT_FONT_NAME)
    End Sub

#End Region

#Region "設定"

    Public Sub SetViewItemText(viewItemText As IViewItemText)
        With viewItemText
            ' The alignment is matched by its enum name, the same names cboAlignment was filled
            ' with.
            Common.SetComboBoxValue(cboAlignment, .Alignment.ToString())
            chkWordBreak.Checked = .WordBreak
            Common.SetComboBoxValue(cboFontName, .FontName)
            Common.SetNumericUpDownValue(numFontSizeMin, CInt(.FontSizeMin))
            Common.SetNumericUpDownValue(numFontSizeMax, CInt(.FontSizeMax))
            cbForeColor.Color = .ForeColor
        End With
    End Sub

    Public Sub GetViewItemText(viewItemText As IViewItemText)
        With viewItemText
            ' If the alignment text cannot be read, MiddleCenter is used.
            .Alignment = Common.GetAlignment(cboAlignment.Text, ContentAlignment.MiddleCenter)
            .WordBreak = chkWordBreak.Checked
            .FontName = cboFontName.Text
            .FontSizeMin = Convert.ToSingle(numFontSizeMin.Value)
            .FontSizeMax = Convert.ToSingle(numFontSizeMax.Value)
            .ForeColor = cbForeColor.Color
        End With
    End Sub

#End Region

#Region "イベント"

    Private Sub numFontSizeMin_ValueChanged(sender As Object, e As EventArgs) Handles numFontSizeMin.ValueChanged
        ' For example, raising the minimum to 20 while the maximum is 12 lifts the maximum to 20.
        ' The maximum handler then finds no conflict, so the two handlers do not loop.
        If numFontSizeMax.Value < numFontSizeMin.Value Then
            numFontSizeMax.Value = numFontSizeMin.Value
        End If
    End Sub

    Private Sub numFontSizeMax_ValueChanged(sender As Object, e As EventArgs) Handles numFontSizeMax.ValueChanged
        If numFontSizeMin.Value > numFontSizeMax.Value Then
            numFontSizeMin.Value = numFontSizeMax.Value
        End If
    End Sub

#End Region

End Class
