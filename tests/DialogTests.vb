''' <summary>
''' Exercises the application's edit dialogs by building them for real and working them through
''' their named controls, found with Controls.Find and pressed with PerformClick. Modal dialogs are
''' driven by WinForms timers. Their Tick handlers run on the UI thread while ShowDialog's own
''' message loop pumps, so each scripted step happens inside that loop. Every test calls App.Start
''' before it creates a form. The last two tests show a dialog modelessly, read its layout or item
''' list, and close it.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' Drives frmSelectorEdit's ShowDialog from timers, as ucSelectorList opens it. A dialog still
    ''' open after the last step is closed, so the test fails instead of hanging.
    ''' </summary>
    <Fact>
    Public Sub SelectorEditSavesOnlyOnOkWithValidData()
        App.Start()
        Dim selector As New CSelector("Sel1", "Name1")
        Dim messageCount As Integer = 0

        ' run shows a new frmSelectorEdit over the same selector object each time, so an edit
        ' saved by one call is what the next call starts from. The result is ShowDialog's
        ' DialogResult. Using disposes the dialog and both timers once ShowDialog returns.
        Dim run = Function(steps As Action(Of frmSelectorEdit)()) As DialogResult
                      Using dlg As New frmSelectorEdit(selector), t As New Timer With {.Interval = 200}, closer As New Timer With {.Interval = 100}
                          Dim i As Integer = 0
                          AddHandler t.Tick, Sub()
                                                 ' One step runs per 200 ms tick, in order. With five
                                                 ' steps, ticks 1–5 run steps 0–4, and any later tick
                                                 ' closes the dialog. i is raised before the step
                                                 ' runs, so a step that blocks on a message box is
                                                 ' not run a second time.
                                                 If i < steps.Length Then i += 1 : steps(i - 1)(dlg) Else dlg.Close()
                                             End Sub
                          ' Mono does not re-enter a timer's Tick, so a second timer closes the
                          ' message box that a step's OK click leaves open.
                          AddHandler closer.Tick, Sub()
                                                      ' A message box is recognised as a visible form
                                                      ' other than the dialog that has the dialog's
                                                      ' caption. At most one match per tick is counted and
                                                      ' closed.
                                                      For Each f As Form In Application.OpenForms
                                                          If f IsNot dlg AndAlso f.Visible AndAlso f.Text = dlg.Text Then
                                                              messageCount += 1
                                                              f.Close()
                                                              Return
                                                          End If
                                                      Next
                                                  End Sub
                          t.Start() : closer.Start()
                          Return dlg.ShowDialog()
                      End Using
                  End Function
        ' Both helpers search the dialog's child controls recursively. Indexing (0) throws when no
        ' control has that name, which fails the test.
        Dim setID = Sub(dlg As frmSelectorEdit, id As String) dlg.Controls.Find("txtID", True)(0).Text = id
        Dim click = Sub(dlg As frmSelectorEdit, name As String) CType(dlg.Controls.Find(name, True)(0), Button).PerformClick()

        ' An empty ID is refused: the dialog stays open and nothing is saved until OK with a valid ID.
        Dim stillOpen As Boolean
        ' Trace: tick 1 empties the ID, and tick 2 presses OK, which raises a message box that the
        ' closer counts and closes. Tick 3 records that the dialog is still visible and the ID is
        ' still Sel1. Tick 4 types Sel2, and tick 5 presses OK, which ends the dialog with OK.
        Assert.Equal(DialogResult.OK, run({Sub(d) setID(d, ""), Sub(d) click(d, "btnOK"),
                                           Sub(d) stillOpen = d.Visible AndAlso selector.ID = "Sel1",
                                           Sub(d) setID(d, "Sel2"), Sub(d) click(d, "btnOK")}))
        Assert.True(stillOpen)
        ' Exactly one message box appeared: the one raised by the OK press on the empty ID.
        Assert.Equal(1, messageCount)
        Assert.Equal("Sel2", selector.ID)

        ' The second run reuses the selector, which now holds Sel2. Typing Sel3 and pressing
        ' Cancel must return Cancel and leave Sel2 in place.
        Assert.Equal(DialogResult.Cancel, run({Sub(d) setID(d, "Sel3"), Sub(d) click(d, "btnCancel")}))
        Assert.Equal("Sel2", selector.ID)
    End Sub

    ''' <summary>変更, Enter and double-click all go through PerformEditButtonClick.</summary>
    <Fact>
    Public Sub PlayerItemIDListEditsTheCurrentIDOnOkOnly()
        App.Start()
        Using form As New Form, list As New ucPlayerItemIDList, t As New Timer With {.Interval = 200}
            form.Controls.Add(list)
            form.Show()
            Dim items As New CPlayerItems
            items.AdditionalIDList.Add("Team")
            list.SetPlayerItems(items)
            ' Row 0 holds the only entry, "Team", added above. Making it current is what the edit
            ' below acts on.
            list.DataGridView.CurrentCell = list.DataGridView.Rows(0).Cells(0)

            Dim answer As String = ""
            Dim button As String = ""
            ' The timer answers whatever frmTextEdit is open. It writes the captured answer into
            ' the dialog's txt box and presses the captured button. It handles one dialog per
            ' tick.
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is frmTextEdit Then
                                           f.Controls.Find("txt", True)(0).Text = answer
                                           CType(f.Controls.Find(button, True)(0), Button).PerformClick()
                                           Return
                                       End If
                                   Next
                               End Sub
            t.Start()
            Dim edit = Sub(text As String, buttonName As String)
                           answer = text : button = buttonName
                           ' The reply is set before the edit is triggered, because the test
                           ' expects this call to open a frmTextEdit that the timer answers while
                           ' the call waits.
                           CType(list.Controls.Find("dgc", True)(0), DataGridViewController).PerformEditButtonClick()
                       End Sub

            ' OK replaces "Team" with "Club". The Cancel that follows, with "Other" typed, must
            ' leave "Club".
            edit("Club", "btnOK")
            Assert.Equal("Club", list.GetPlayerItems().AdditionalIDList(0))
            edit("Other", "btnCancel")
            Assert.Equal("Club", list.GetPlayerItems().AdditionalIDList(0))
        End Using
    End Sub

    ''' <summary>Under Mono a number box's text ran under its buttons, hiding right-aligned values.</summary>
    <Fact>
    Public Sub NumberBoxTextStaysBesideItsButtons()
        App.Start()
        Using dlg As New frmSelectorEdit(New CSelector("S", "S")), sn As New SelectorNumber
            dlg.Show()
            ' The same check covers the dialog's numWidth control and a standalone
            ' SelectorNumber's num control.
            For Each num As Control In New Control() {dlg.Controls.Find("numWidth", True)(0), sn.num}
                Dim textRight, buttonsLeft As Integer
                For Each part As Control In num.Controls
                    ' Every child that is not a TextBox counts as the button part. If there are
                    ' several such children, buttonsLeft ends as the Left of the last one.
                    If TypeOf part Is TextBox Then textRight = part.Right Else buttonsLeft = part.Left
                Next
                ' The control's name is passed as the assertion message, so a failure shows which
                ' control overlapped.
                Assert.True(textRight <= buttonsLeft, num.Name)
            Next
            dlg.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ViewItemEditOffersTheValueIDsForATextFileName()
        App.Start()
        ' The dialog is given a value ID list containing "{S1.Txt}". The file-name combo must
        ' offer that ID, and its items are compared by their ToString text.
        Using dlg As New frmViewItemEdit(New CViewTextFileItem(), New List(Of String) From {"{S1.Txt}"}, New List(Of String), "")
            dlg.Show()
            Dim fileName As ComboBox = CType(dlg.Controls.Find("cboTextFileFileName", True)(0), ComboBox)
            Assert.Contains("{S1.Txt}", fileName.Items.Cast(Of Object)().Select(Function(item) item.ToString()))
            dlg.Close()
        End Using
    End Sub

End Class
