''' <summary>
''' Runs frmMain end to end, as the application would start. StartMain saves a CConfig to the config
''' path and then builds and shows the main form, which starts from that file. SaveAllTypesEvent
''' writes the fixture event that most tests open. Tests then change values through form.st, press
''' menu items, or invoke protected On* handlers through Raise. They check the event data, the view
''' windows, and the files written. All fixture files share the temp folder mFolder. Tests that
''' leave the event marked changed set IsChanged to False before Close.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Built when each test instance is constructed. CreateDirectory returns the existing folder
    ''' without error, and FullName gives the absolute path that a later test compares with the
    ''' reloaded FolderPath.
    ''' </summary>
    Private ReadOnly mFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "app_job_tests")).FullName

    ''' <summary>Writes config.xml as the next start reads it and shows the main form.</summary>
    Private Function StartMain(ByVal setConfig As Action(Of CConfig)) As frmMain
        Dim config As New CConfig
        setConfig(config)
        config.SaveFile(App.GetConfigFilePath())
        Dim form As New frmMain
        form.Show()
        ' Pumps pending messages once, so work queued while the form was being shown runs before
        ' the test inspects it.
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>An event with one selector holding an item of every type.</summary>
    Private Function SaveAllTypesEvent(ByVal filePath As String) As String
        ' The fixture has one selector, S1, holding Lbl, Sw (texts Off/On), Num (max 10, initial
        ' 3), Txt and TF. It also has an operation "+1" of type ChangeItemNumber that adds 1 to
        ' {S1.Num}. Tests rely on Num starting at 3, so one "+1" gives 4.
        Dim eventData As CEventData = CEventData.NewEventData()
        Dim sel As New CSelector("S1", "S1")
        Dim number As New CSelectorNumberItem With {.ID = "Num", .Max = 10, .InitialValue = 3}
        Dim switch As New CSelectorSwitchItem With {.ID = "Sw"}
        switch.SetTextList(New List(Of String) From {"Off", "On"})
        sel.SelectorItemList.AddRange(New CSelectorItem() {New CSelectorLabelItem("Lbl", "L"), switch, number,
                                      New CSelectorTextItem("Txt", "T"), New CSelectorTextFileItem With {.ID = "TF"}})
        eventData.NormalSelectorList.Add(sel)
        Dim op As New COperationItem("+1", True, COperationItem.EOperationType.ChangeItemNumber, "{S1.Num}") With {.Number = 1}
        eventData.OperationItemList.Add(op)
        eventData.SaveFile(filePath)
        Return filePath
    End Function

    <Fact>
    Public Sub StartOpensTheLastOrTheConfiguredEventFile()
        Dim lastFile As String = Path.Combine(mFolder, "last.xml")
        CEventData.NewEventData().SaveFile(lastFile)
        Dim configured As String = SaveAllTypesEvent(Path.Combine(mFolder, "configured.xml"))

        ' The first start opens lastFile explicitly. Because ReadLastEventDataFile is True, the
        ' second start must reload it, so this OpenFile has to record lastFile as the last one
        ' used.
        Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = True)
            Assert.True(form.OpenFile(lastFile, False))
            form.Close()
        End Using
        Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = True)
            Assert.Equal(lastFile, form.EventData.FilePath)
            ' Player numbers come back from the file, and the view window of the file draws.
            Assert.Equal("プレイヤーＣ", form.EventData.PlayerManager(3).Name)
            Assert.True(form.MenuItemManager.GetViewMenuItemList()(0).ViewForm.Visible)
            form.Close()
        End Using
        ' With ReadLastEventDataFile False, the configured path is used instead of the last file.
        Using form As frmMain = StartMain(Sub(c)
                                              c.AppStart.ReadLastEventDataFile = False
                                              c.AppStart.EventDataFilePath = configured
                                          End Sub)
            Assert.Equal(configured, form.EventData.FilePath)
            ' Num's initial value 3 must reach the value "{S1.Num}" as the string "3".
            Assert.Equal("3", form.st.GetValue("{S1.Num}"))
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpenedCsvPlayersAreSavedWithTheEventFile()
        Dim eventFile As String = Path.Combine(mFolder, "csv_event.xml")
        Dim csvFile As String = Path.Combine(mFolder, "players.csv")
        CEventData.NewEventData().SaveFile(eventFile)
        ' A Shift_JIS CSV with a header row and one row, Zed with number 7. The Number column is
        ' expected to key the player, so the player is found below as PlayerManager(7).
        File.WriteAllText(csvFile, "Name,Number" & vbCrLf & "Zed,7" & vbCrLf, Text.Encoding.GetEncoding("Shift_JIS"))

        Using form As frmMain = StartMain(Sub(c)
                                              c.AppStart.ReadLastEventDataFile = False
                                              c.AppStart.EventDataFilePath = eventFile
                                          End Sub)
            Assert.True(form.OpenFile(csvFile, False))
            ' Opening the CSV must mark the event changed, and the save menu item must clear that
            ' mark.
            Assert.True(form.EventData.IsChanged)
            form.miFSaveFile.PerformClick()
            Assert.False(form.EventData.IsChanged)
            form.Close()
        End Using

        ' The saved file is read back into a separate CEventData. Exactly one player must be
        ' present, so the CSV's players replaced the defaults rather than being added to them.
        Dim saved As New CEventData
        saved.LoadFile(eventFile)
        Assert.Equal("Zed", saved.PlayerManager(7).Name)
        Assert.Equal(1, saved.PlayerManager.PlayerCount)
    End Sub

    <Fact>
    Public Sub SelectorChangesReachTheValuesTheStatusBarAndTheLogFile()
        Dim eventFile As String = SaveAllTypesEvent(Path.Combine(mFolder, "selectors.xml"))
        ' The log file name is relative and is expected in the application folder. It is deleted
        ' first, so a log left by an earlier run cannot satisfy the Contains checks.
        Dim logFile As String = Path.Combine(My.Application.Info.DirectoryPath, "JobTestLog.txt")
        File.Delete(logFile)

        Using form As frmMain = StartMain(Sub(c)
                                              c.AppStart.ReadLastEventDataFile = False
                                              c.AppStart.EventDataFilePath = eventFile
                                              c.Log.LogFileFlag = True
                                              c.Log.LogFileName = "JobTestLog.txt"
                                          End Sub)
            form.st.ChangeValue("{S1.Sw}", "On")
            form.st.ChangeValue("{S1.Txt}", "abc")
            form.st.ChangeValue("{PlayerSelector1}", "プレイヤーＢ")
            Assert.Equal("On", form.st.GetValue("{S1.Sw}"))
            Assert.Equal("abc", form.st.GetValue("{S1.Txt}"))
            Assert.Equal("プレイヤーＢ", form.st.GetValue("{PlayerSelector1.Name}"))
            ' The status bar is expected to end with "ID value", the same pattern the log file is
            ' checked for below.
            Assert.EndsWith("{PlayerSelector1} プレイヤーＢ", form.slblMessage.Text)

            ' Removing a player takes its row from every player selector.
            form.EventData.PlayerManager.RemovePlayer(form.EventData.PlayerManager(2))
            ' The event is expected to start with five players, so removing player 2 leaves 5 − 1
            ' = 4.
            Assert.Equal(4, form.EventData.PlayerManager.PlayerCount)
            form.EventData.IsChanged = False
            form.Close()
        End Using

        Dim log As String = File.ReadAllText(logFile)
        Assert.Contains("{S1.Sw} On", log)
        Assert.Contains("{S1.Txt} abc", log)
    End Sub

    <Fact>
    Public Sub OperationMenuItemRunsOnTheTable()
        Dim eventFile As String = SaveAllTypesEvent(Path.Combine(mFolder, "operation.xml"))

        Using form As frmMain = StartMain(Sub(c)
                                              c.AppStart.ReadLastEventDataFile = False
                                              c.AppStart.EventDataFilePath = eventFile
                                          End Sub)
            ' Items are matched by the "+1" prefix, because an item's text may carry more than the
            ' operation name. Every match is pressed.
            For Each item As ToolStripItem In form.miOperation.DropDownItems
                If item.Text.StartsWith("+1") Then item.PerformClick()
            Next
            ' One press adds 1 to the initial 3.
            Assert.Equal("4", form.st.GetValue("{S1.Num}"))
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ViewWindowsFollowTheMenuAndRedrawOnValueChanges()
        Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = False)
            Dim viewForm As frmView = form.MenuItemManager.GetViewMenuItemList()(0).ViewForm
            form.miVHideAllViewForms.PerformClick()
            Assert.False(viewForm.Visible)
            form.miVShowAllViewForms.PerformClick()
            Assert.True(viewForm.Visible)

            ' A redraw is detected by reference: the value change must put a new Image object in
            ' BackgroundImage. The pixels are not compared.
            Dim image As Image = viewForm.BackgroundImage
            form.st.ChangeValue("{PlayerSelector1}", "プレイヤーＡ")
            Assert.NotSame(image, viewForm.BackgroundImage)

            ' A file path held in a value keeps its backslashes: "\new" is no line break.
            form.st.ChangeValue("{ImageFile}", "C:\new\tab\s.png")
            ' With an empty folder, the file name is the value ID itself. GetFilePath resolves it
            ' through form.st to the stored path.
            Dim pathSet As New CVidFilePathSet("") With {.VidFileName = "{ImageFile}"}
            Assert.Equal("C:\new\tab\s.png", pathSet.GetFilePath(form.st))

            ' Text that fits at no size is drawn at the minimum size of 1, not at 0.
            Dim tight As New CViewTextItem("tight", Point.Empty, New Size(2, 2), "long text") With {.FontSizeMax = 3, .FontSizeMin = 1}
            tight.UpdateValue(form.st)
            Using bitmap As New Bitmap(4, 4), g As Graphics = Graphics.FromImage(bitmap)
                tight.Draw(g)
            End Using
            form.Close()
        End Using
    End Sub

    ''' <summary>Hot keys are on by default; under Mono their registration fails and is passed over.</summary>
    <Fact>
    Public Sub OutputThreadWritesTheTextFileWhenOutputIsOnAndHotKeysToo()
        Dim eventFile As String = Path.Combine(mFolder, "output.xml")
        Dim outFile As String = Path.Combine(mFolder, "out.txt")
        File.Delete(outFile)
        Dim eventData As CEventData = CEventData.NewEventData()
        ' IntervalSec is 0, and the template wraps the player name in brackets. The file goes to
        ' mFolder\out.txt, and writing is switched on by OutputFlag below.
        Dim item As New COutputTextFileItem("out", "[{PlayerSelector1.Name}]") With {.IntervalSec = 0}
        item.VidFilePathSet.FolderPath = mFolder
        item.VidFilePathSet.VidFileName = "out.txt"
        eventData.OutputItemList.Add(item)
        ' NewEventData is expected to supply at least one operation. It gets the F11 hot key,
        ' which exercises hot-key registration at start.
        eventData.OperationItemList(0).HotKey = New CHotKey(Keys.F11, False, True, False, False)
        eventData.Name = "hot key event"
        eventData.SaveFile(eventFile)

        Using form As frmMain = StartMain(Sub(c)
                                              c.AppStart.ReadLastEventDataFile = False
                                              c.AppStart.EventDataFilePath = eventFile
                                              c.Safety.OutputFlag = True
                                          End Sub)
            ' The window title is expected to start with the event name.
            Assert.StartsWith("hot key event", form.Text)
            form.st.ChangeValue("{PlayerSelector1}", "プレイヤーＤ")
            ' The thread's first pass may write the empty name before the change reaches it.
            Dim limit As Date = Date.Now.AddSeconds(5)
            ' Polls for up to 5 s, pumping messages and sleeping 100 ms, until the Shift_JIS file
            ' holds the expected text. The loop also ends on timeout, and the assert after Close
            ' then reports the actual content.
            While Not (File.Exists(outFile) AndAlso File.ReadAllText(outFile, Text.Encoding.GetEncoding("Shift_JIS")) = "[プレイヤーＤ]") AndAlso Date.Now < limit
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            End While
            form.Close()
        End Using

        Assert.Equal("[プレイヤーＤ]", File.ReadAllText(outFile, Text.Encoding.GetEncoding("Shift_JIS")))
    End Sub

    <Fact>
    Public Sub PlayerRowsAreTallEnoughToDrawTheFirstName()
        Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = False)
            ' Finds the SelectorPlayer control anywhere under form.st, then its dg grid.
            Dim dg As DataGridView = CType(form.st.Controls.Find("SelectorPlayer", True)(0).Controls.Find("dg", True)(0), DataGridView)
            ' Under Mono a row left at RowTemplate.Height draws no name in its first row.
            Assert.True(dg.Rows(0).Height >= dg.Rows(0).GetPreferredHeight(0, DataGridViewAutoSizeRowMode.AllCells, True))
            form.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Invokes Control's protected On* method by name with the given arguments. Reflection calls
    ''' virtual methods through the object's override, so derived handlers run as they would for
    ''' real input.
    ''' </summary>
    Private Sub Raise(ByVal target As Control, ByVal onEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    <Fact>
    Public Sub EscapeInThePlayerSelectorGoesBackToTheEnteredUnregisteredName()
        Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = False)
            Dim txt As Control = form.st.Controls.Find("SelectorPlayer", True)(0).Controls.Find("txt", True)(0)
            ' The test uses this name as one that is not registered. Typing "x" over it and then
            ' pressing Escape (character 27) must bring the entered name back.
            form.st.ChangeValue("{PlayerSelector1}", "ゲスト")
            txt.Text = "x"
            Raise(txt, "OnKeyPress", New KeyPressEventArgs(ChrW(27)))
            Assert.Equal("ゲスト", txt.Text)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DroppingAnEventFileFirstOffersToSaveTheChangedOne()
        Dim dropped As String = SaveAllTypesEvent(Path.Combine(mFolder, "dropped.xml"))
        Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = False)
            form.EventData.IsChanged = True
            Dim asked As Integer = 0
            ' The timer must be running before Raise, because the save prompt opens inside the
            ' OnDragDrop call and blocks it. The prompt is recognised as a visible form, other
            ' than the main form, whose caption is App.ProductName.
            Using closer As New Timer With {.Interval = 100}
                ' Closing the prompt answers Cancel, which keeps the changed event.
                AddHandler closer.Tick, Sub()
                                            For Each f As Form In Application.OpenForms
                                                If f IsNot form AndAlso f.Visible AndAlso f.Text = App.ProductName Then asked += 1 : f.Close() : Return
                                            Next
                                        End Sub
                closer.Start()
                ' The drop carries one file path in FileDrop format, with no keys held, at point
                ' 0,0.
                Raise(form, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {dropped}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            End Using
            Assert.Equal(1, asked)
            ' After the Cancel answer, the event must not have been replaced by the dropped file.
            Assert.NotEqual(dropped, form.EventData.FilePath)
            form.EventData.IsChanged = False
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WorkerAndScreenThreadsLogTogetherWithoutFreezing()
        ' The main form runs on its own thread, so a freeze fails the test instead of hanging it.
        Dim ui As New Threading.Thread(Sub()
                                           Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = False)
                                               Dim worker As New Threading.Thread(Sub()
                                                                                      ' The worker logs 200 Output entries while the UI
                                                                                      ' thread logs Value entries. The UI thread pumps
                                                                                      ' DoEvents between its entries, so the worker's
                                                                                      ' calls into the UI can complete.
                                                                                      For i As Integer = 1 To 200
                                                                                          App.AddLog("worker " & i, CLog.ELogType.Output)
                                                                                      Next
                                                                                  End Sub) With {.IsBackground = True}
                                               worker.Start()
                                               ' The worker is then inside the status bar's Invoke when this thread logs.
                                               Threading.Thread.Sleep(50)
                                               While worker.IsAlive
                                                   App.AddLog("screen", CLog.ELogType.Value)
                                                   Application.DoEvents()
                                               End While
                                               form.Close()
                                           End Using
                                       End Sub) With {.IsBackground = True}
        ' WinForms forms need a single-threaded apartment, which must be set before Start.
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(10000))
    End Sub

    ''' <summary>Under Mono a full path starts with "/" and holds no ":".</summary>
    <Fact>
    Public Sub AnEventInTheApplicationFolderAndItsAbsoluteFoldersComeBackAtTheNextStart()
        ' The event is saved in the application folder, where the bare file name used by the first
        ' OpenFile is expected to resolve.
        Dim appFile As String = Path.Combine(My.Application.Info.DirectoryPath, "app_folder_event.xml")
        Using bitmap As New Bitmap(4, 4)
            Graphics.FromImage(bitmap).Clear(Color.Red)
            bitmap.Save(Path.Combine(mFolder, "red.png"), Imaging.ImageFormat.Png)
        End Using
        Dim eventData As CEventData = CEventData.NewEventData()
        Dim sel As New CSelector("S1", "S1")
        Dim textFile As New CSelectorTextFileItem With {.ID = "TF"}
        Dim output As New COutputTextFileItem("out", "x")
        Dim image As New CViewImageFileItem("img", Point.Empty, New Size(4, 4))
        ' The three item types share IVidFilePathSet, so each one's folder is set to the absolute
        ' mFolder through the interface.
        Dim folderSets As IVidFilePathSet() = {textFile, output, image}
        For Each item As IVidFilePathSet In folderSets
            item.VidFilePathSet.FolderPath = mFolder
        Next
        image.VidFilePathSet.VidFileName = "red.png"
        sel.SelectorItemList.Add(textFile)
        eventData.NormalSelectorList.Add(sel)
        eventData.OutputItemList.Add(output)
        ' NewEventData is expected to supply at least one view. The image item is added to the
        ' first one.
        eventData.ViewList(0).ViewItemList.Add(image)
        eventData.SaveFile(appFile)

        Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = True)
            Assert.True(form.OpenFile(Path.GetFileName(appFile), False))
            Assert.True(form.OpenFile(appFile, False))
            ' Opened by its relative and by its full path, the file is one recent file.
            Assert.Single(App.FormSettings.RecentFileManager.GetFilePathList().Where(Function(f) f.EndsWith("app_folder_event.xml")))
            form.Close()
        End Using
        Using form As frmMain = StartMain(Sub(c) c.AppStart.ReadLastEventDataFile = True)
            Assert.Equal(appFile, form.EventData.FilePath)
            Dim loaded As CEventData = form.EventData
            ' The loaded items are taken from the places they were added: the last selector's
            ' first item, the only output item, and the last item of the first view.
            folderSets = {loaded.NormalSelectorList.Last().SelectorItemList(0), loaded.OutputItemList(0), loaded.ViewList(0).ViewItemList.Last()}
            For Each item As IVidFilePathSet In folderSets
                Assert.Equal(mFolder, item.VidFilePathSet.FolderPath)
            Next
            Dim viewImage As Bitmap = form.MenuItemManager.GetViewMenuItemList()(0).ViewForm.BackgroundImage
            ' A red pixel at (1,1) shows that red.png was found through its absolute folder and
            ' drawn in the view window.
            Assert.Equal(Color.Red.ToArgb(), viewImage.GetPixel(1, 1).ToArgb())
            form.Close()
        End Using
    End Sub

End Class
