''' <summary>
''' Saves a config file with a custom title, shows frmMain, and checks that it took the title and
''' began with a new event that has no file path. After Close it checks that the form settings file
''' was written and that the config file was rewritten. The 1.1 s sleep makes that rewrite visible
''' in the timestamps.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormStartsFromTheConfigFileAndWritesTheFormSettingsOnClose()
        Dim config As New CConfig
        config.AppStart.ReadLastEventDataFile = False
        config.Form.MainFormTitle = " - start test"
        config.SaveFile(App.GetConfigFilePath())
        File.Delete(App.GetFormSettingsFilePath())
        Dim configWriteTime As Date = File.GetLastWriteTimeUtc(App.GetConfigFilePath())
        Threading.Thread.Sleep(1100)

        Using form As New frmMain
            form.Show()
            Application.DoEvents()

            Assert.Equal(" - start test", App.Config.Form.MainFormTitle)
            Assert.Equal("新規イベント", form.EventData.Name)
            Assert.Equal("", form.EventData.FilePath)
            form.Close()
        End Using

        Assert.True(File.Exists(App.GetFormSettingsFilePath()))
        Assert.True(File.GetLastWriteTimeUtc(App.GetConfigFilePath()) > configWriteTime)
        File.Delete(App.GetConfigFilePath())
    End Sub

End Class
