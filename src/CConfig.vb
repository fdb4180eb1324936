' Holds the application's settings as public section objects, each pre-filled with defaults, and
' stores them in an XML file. The file has a config root element with one child element per
' section. LoadFile reads each section that is present in the file, passing each field's current
' value into the read call, and then raises Updated so listeners can reapply the settings.
' SaveFile writes every section back under the same element names, tagged with a fresh version.
' The element names in the two methods must stay paired, or a value will be saved but never read
' back. The Trigger section lives in memory only and is never read from or written to the file.
Imports System.Text
Imports System.Xml

Public Class CConfig
    Inherits CXmlBase

    ''' <summary>
    ''' This is the initial MainFormTitle of every new CSectionForm, so it is a separator followed
    ''' by the product name. Because the field is shared and not ReadOnly, changing it affects only
    ''' sections created afterwards.
    ''' </summary>
    Public Shared DEFAULT_MAIN_FORM_TITLE As String = " - " & My.Application.Info.ProductName

    ''' <summary>
    ''' Raised at the end of a successful LoadFile and whenever RaiseEventUpdated is called, so
    ''' listeners can re-read the section fields.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)

    Public AppStart As New CSectionAppStart
    Public AppEnd As New CSectionAppEnd
    Public Form As New CSectionForm
    Public File As New CSectionFile
    Public Network As New CSectionNetwork
    Public Log As New CSectionLog
    Public Safety As New CSectionSafety
    Public Others As New CSectionOthers
    ''' <summary>
    ''' Trigger is not included in LoadFile or SaveFile, so its flag always starts as False after
    ''' construction.
    ''' </summary>
    Public Trigger As New CTrigger

    ''' <summary>
    ''' Being Overridable lets a derived class act before or instead of raising Updated.
    ''' </summary>
    Protected Overridable Sub OnUpdated(ByVal e As System.EventArgs)
        RaiseEvent Updated(Me, e)
    End Sub

    ' 更新イベントの発火
    Public Sub RaiseEventUpdated()
        OnUpdated(New System.EventArgs)
    End Sub

    Public Overrides Sub LoadFile(ByVal filePath As String)
        ' An empty path or a missing file returns without changing any setting and without raising
        ' Updated.
        If filePath.Length = 0 Then Exit Sub

        'ファイルの存在を確認
        If Not My.Computer.FileSystem.FileExists(filePath) Then
            Exit Sub
        End If

        'XmlDocumentオブジェクトの作成
        Dim xmlDoc As New XmlDocument()
        ' With no resolver, the document cannot fetch external DTDs or entities while loading. A
        ' malformed file makes Load throw, which leaves all settings untouched and raises no
        ' event.
        xmlDoc.XmlResolver = Nothing
        'XMLファイルの読み込み
        xmlDoc.Load(filePath)

        'ルート要素の取得
        Dim root As XmlElement = xmlDoc.DocumentElement

        ' The stored version is read before any section, so Version reflects the file even when
        ' some sections are missing.
        ReadVersion(root, Version)

        With AppStart
            ' When a section element is absent, its whole With block is skipped and every field in
            ' it keeps its current value.
            Dim element As XmlElement = ReadElement(root, "app_start")
            If element IsNot Nothing Then
                .ReadLastEventDataFile = ReadElementValue(element, "read_last_file", .ReadLastEventDataFile)
                .EventDataFilePath = ReadElementPathValue(element, "event_data_file_path", .EventDataFilePath)
                Try
                    ' A remembered file that no longer exists, or a path that makes the existence
                    ' check throw, is cleared to empty. Start-up code then sees no last file to
                    ' reopen.
                    If Not My.Computer.FileSystem.FileExists(.EventDataFilePath) Then .EventDataFilePath = ""
                Catch ex As Exception
                    .EventDataFilePath = ""
                End Try
            End If
        End With

        With AppEnd
            Dim element As XmlElement = ReadElement(root, "app_end")
            If element IsNot Nothing Then
                .ShowExitMessage = ReadElementValue(element, "show_exit_message", .ShowExitMessage)
            End If
        End With

        With Form
            Dim element As XmlElement = ReadElement(root, "form")
            If element IsNot Nothing Then
                .MainFormTitle = ReadElementValue(element, "main_form_title", .MainFormTitle)

                ' The font is stored as a name and a size only. Each falls back to the current
                ' font's value, and a new Font is always built, so any style on the current font
                ' is dropped.
                Dim mainFormFontName As String = ReadElementValue(element, "main_form_font_name", .MainFormFont.FontFamily.Name)
                Dim mainFormFontSize As Single = ReadElementValue(element, "main_form_font_size", .MainFormFont.Size)
                .MainFormFont = New Font(mainFormFontName, mainFormFontSize)

                .MainFormDragAndDrop = ReadElementValue(element, "main_form_drag_and_drop", .MainFormDragAndDrop)

            End If
        End With

        With File
            Dim element As XmlElement = ReadElement(root, "file")
            If element IsNot Nothing Then
                ' The type of the default argument determines what each value is read as. For
                ' example, RecentFileCount reads as an Integer from its default of 8.
                .RecentFileCount = ReadElementValue(element, "recent_file_count", .RecentFileCount)
                .PlayerListFileEncoding = ReadElementValue(element, "player_list_file_encoding", .PlayerListFileEncoding)
                .PlayerListFileHeaderFlag = ReadElementValue(element, "player_list_file_header_flag", .PlayerListFileHeaderFlag)
                .TextFileEncoding = ReadElementValue(element, "text_file_encoding", .TextFileEncoding)
                .FormSettingsFileViewInactive = ReadElementValue(element, "form_settings_file_view_inactive", .FormSettingsFileViewInactive)
            End If
        End With

        With Network
            Dim element As XmlElement = ReadElement(root, "network")
            If element IsNot Nothing Then
                .ServerFlag = ReadElementValue(element, "server_flag", .ServerFlag)
                .ServerHost = ReadElementValue(element, "server_host", .ServerHost)
                .ServerPort = ReadElementValue(element, "server_port", .ServerPort)
                .ClientFlag = ReadElementValue(element, "client_flag", .ClientFlag)
                .ClientHost = ReadElementValue(element, "client_host", .ClientHost)
                .ClientPort = ReadElementValue(element, "client_port", .ClientPort)
            End If
        End With

        With Log
            Dim element As XmlElement = ReadElement(root, "log")
            If element IsNot Nothing Then
                .UseApplicationLog = ReadElementValue(element, "application_log", .UseApplicationLog)
                .UseErrorLog = ReadElementValue(element, "error_log", .UseErrorLog)
                .UseFileLog = ReadElementValue(element, "file_log", .UseFileLog)
                .UseValueLog = ReadElementValue(element, "value_log", .UseValueLog)
                .UseOperationLog = ReadElementValue(element, "operation_log", .UseOperationLog)
                .UseOutputLog = ReadElementValue(element, "output_log", .UseOutputLog)
                .UseNetworkLog = ReadElementValue(element, "network_log", .UseNetworkLog)
                .MessageDisplayTime = ReadElementValue(element, "message_display_time", .MessageDisplayTime)
                .LogFileFlag = ReadElementValue(element, "log_file_flag", .LogFileFlag)
                .LogFileName = ReadElementValue(element, "log_file_name", .LogFileName)
                .LogFileEncoding = ReadElementValue(element, "log_file_encoding", .LogFileEncoding)
            End If
        End With

        With Safety
            Dim element As XmlElement = ReadElement(root, "safety")
            If element IsNot Nothing Then
                .HotKeyFlag = ReadElementValue(element, "hotkey_flag", .HotKeyFlag)
                .ViewLoopLimit = ReadElementValue(element, "view_loop_limit", .ViewLoopLimit)
                .OutputFlag = ReadElementValue(element, "output_flag", .OutputFlag)
                .OutputAnyExtension = ReadElementValue(element, "output_any_extension", .OutputAnyExtension)
            End If
        End With

        With Others
            Dim element As XmlElement = ReadElement(root, "others")
            If element IsNot Nothing Then
                .MenuItemOpenFolder = ReadElementValue(element, "menu_item_open_folder", .MenuItemOpenFolder)
                ' The colour is stored as a signed ARGB integer. The default of 255,192,192 has an
                ' implied alpha of 255, so ToArgb gives &HFFFFC0C0, which is -16192. FromArgb
                ' turns that back into the same colour.
                .AlertBackColor = Color.FromArgb(ReadElementValue(element, "alert_back_color", .AlertBackColor.ToArgb))
            End If
        End With

        ' Listeners are notified once, after every section has been read, rather than once per
        ' section.
        RaiseEventUpdated()
    End Sub

    Public Overrides Sub SaveFile(ByVal filePath As String)
        ' For a bare file name, GetDirectoryName returns an empty string, so the file is written
        ' to the working directory and no folder is created.
        Dim directory As String = IO.Path.GetDirectoryName(filePath)
        If directory.Length > 0 Then
            If Not My.Computer.FileSystem.DirectoryExists(directory) Then
                My.Computer.FileSystem.CreateDirectory(directory)
            End If
        End If

        ' The output is UTF-8 with tab indentation, so each section element and its values appear
        ' on separate indented lines.
        Dim xmlSettings As New XmlWriterSettings()
        xmlSettings.Encoding = Encoding.UTF8
        xmlSettings.Indent = True
        xmlSettings.IndentChars = ControlChars.Tab
        'ライターオブジェクトの作成
        Using writer As XmlWriter = XmlWriter.Create(filePath, xmlSettings)
            'XMLの宣言とルート要素の書き込み
            writer.WriteStartElement("config")
            ' A new CVersion is written instead of the Version read from disk, so saving stamps
            ' the file with the version of the running code.
            WriteVersion(writer, New CVersion)

            ' App Start
            With AppStart
                writer.WriteStartElement("app_start")
                WriteElement(writer, "read_last_file", .ReadLastEventDataFile)
                ' The path is written with WriteElementPath to mirror ReadElementPathValue in
                ' LoadFile. The two must be changed together.
                WriteElementPath(writer, "event_data_file_path", .EventDataFilePath)
                writer.WriteEndElement()
            End With

            ' App End
            With AppEnd
                writer.WriteStartElement("app_end")
                WriteElement(writer, "show_exit_message", .ShowExitMessage)
                writer.WriteEndElement()
            End With

            ' form
            With Form
                writer.WriteStartElement("form")
                WriteElement(writer, "main_form_title", .MainFormTitle)
                ' This pairs with main_form_font_size. LoadFile rebuilds the font from these two
                ' values alone.
                WriteElement(writer, "main_form_font_name", .MainFormFont.FontFamily.Name)
                WriteElement(writer, "main_form_font_size", .MainFormFont.Size)
                WriteElement(writer, "main_form_drag_and_drop", .MainFormDragAndDrop)
                writer.WriteEndElement()
            End With

            ' file
            With File
                writer.WriteStartElement("file")
                WriteElement(writer, "recent_file_count", .RecentFileCount)
                WriteElement(writer, "player_list_file_encoding", .PlayerListFileEncoding)
                WriteElement(writer, "player_list_file_header_flag", .PlayerListFileHeaderFlag)
                WriteElement(writer, "text_file_encoding", .TextFileEncoding)
                WriteElement(writer, "form_settings_file_view_inactive", .FormSettingsFileViewInactive)
                writer.WriteEndElement()
            End With

            ' Network
            With Network
                writer.WriteStartElement("network")
                WriteElement(writer, "server_flag", .ServerFlag)
                WriteElement(writer, "server_host", .ServerHost)
                WriteElement(writer, "server_port", .ServerPort)
                WriteElement(writer, "client_flag", .ClientFlag)
                WriteElement(writer, "client_host", .ClientHost)
                WriteElement(writer, "client_port", .ClientPort)
                writer.WriteEndElement()
            End With

            ' Log
            With Log
                writer.WriteStartElement("log")
                WriteElement(writer, "application_log", .UseApplicationLog)
                WriteElement(writer, "error_log", .UseErrorLog)
                WriteElement(writer, "file_log", .UseFileLog)
                WriteElement(writer, "value_log", .UseValueLog)
                WriteElement(writer, "operation_log", .UseOperationLog)
                WriteElement(writer, "output_log", .UseOutputLog)
                WriteElement(writer, "network_log", .UseNetworkLog)
                WriteElement(writer, "message_display_time", .MessageDisplayTime)
                WriteElement(writer, "log_file_flag", .LogFileFlag)
                WriteElement(writer, "log_file_name", .LogFileName)
                WriteElement(writer, "log_file_encoding", .LogFileEncoding)
                writer.WriteEndElement()
            End With

            ' Safety
            With Safety
                writer.WriteStartElement("safety")
                WriteElement(writer, "hotkey_flag", .HotKeyFlag)
                WriteElement(writer, "view_loop_limit", .ViewLoopLimit)
                WriteElement(writer, "output_flag", .OutputFlag)
                WriteElement(writer, "output_any_extension", .OutputAnyExtension)
                writer.WriteEndElement()
            End With

            ' Others
            With Others
                writer.WriteStartElement("others")
                WriteElement(writer, "menu_item_open_folder", .MenuItemOpenFolder)
                ' The colour is written as the decimal ARGB integer that LoadFile passes to
                ' Color.FromArgb.
                WriteElement(writer, "alert_back_color", .AlertBackColor.ToArgb.ToString)
                writer.WriteEndElement()
            End With

            'ルート要素の終了タグを書き込む
            writer.WriteEndElement()
        End Using
    End Sub

    Public Class CSectionAppStart
        Public ReadLastEventDataFile As Boolean = True
        Public EventDataFilePath As String = ""
    End Class

    Public Class CSectionAppEnd
        Public ShowExitMessage As Boolean = False
    End Class

    Public Class CSectionNetwork
        Public ServerFlag As Boolean = False
        Public ServerHost As String = "0.0.0.0"
        Public ServerPort As Integer = 50000
        Public ClientFlag As Boolean = False
        Public ClientHost As String = "127.0.0.1"
        Public ClientPort As Integer = 50000
    End Class

    Public Class CSectionForm
        ''' <summary>
        ''' This takes the shared default's value at the moment the section object is created.
        ''' </summary>
        Public MainFormTitle As String = CConfig.DEFAULT_MAIN_FORM_TITLE
        ''' <summary>
        ''' The default font comes from Common, and LoadFile replaces this object whenever a form
        ''' element exists.
        ''' </summary>
        Public MainFormFont As Font = New Font(Common.DEFAULT_FONT_NAME, Common.DEFAULT_FONT_SIZE)
        Public MainFormDragAndDrop As Boolean = True
    End Class

    Public Class CSectionFile
        Public RecentFileCount As Integer = 8
        Public PlayerListFileEncoding As String = "Shift_JIS"
        Public PlayerListFileHeaderFlag As Boolean = True
        Public TextFileEncoding As String = "Shift_JIS"
        Public FormSettingsFileViewInactive As Integer = 365
        ''' <summary>
        ''' Encoding names are kept as strings so they round-trip through the XML. These functions
        ''' turn the stored names into Encoding objects when they are needed.
        ''' </summary>
        Public Function GetPlayerListFileEncoding() As Encoding
            Return GetEncoding(PlayerListFileEncoding)
        End Function
        ''' <summary>
        ''' Despite its name, this function converts TextFileEncoding.
        ''' </summary>
        Public Function GetTextListFileEncoding() As Encoding
            Return GetEncoding(TextFileEncoding)
        End Function
    End Class

    Public Class CSectionSafety
        Public HotKeyFlag As Boolean = True
        Public ViewLoopLimit As Integer = 20
        Public OutputFlag As Boolean = False
        Public OutputAnyExtension As Boolean = False
    End Class

    Public Class CSectionLog
        Public UseApplicationLog As Boolean = True
        Public UseErrorLog As Boolean = True
        Public UseFileLog As Boolean = True
        Public UseValueLog As Boolean = True
        Public UseOperationLog As Boolean = True
        Public UseOutputLog As Boolean = True
        Public UseNetworkLog As Boolean = True
        Public LogFileFlag As Boolean = False
        Public LogFileName As String = "Log.txt"
        Public LogFileEncoding As String = "UTF-8"
        Public MessageDisplayTime As Integer = 5
    End Class

    Public Class CSectionOthers
        Public MenuItemOpenFolder As Boolean = False
        ''' <summary>
        ''' These arguments are red, green and blue with an implied alpha of 255, giving a light
        ''' red. It is saved and loaded as a single ARGB integer.
        ''' </summary>
        Public AlertBackColor As Color = Color.FromArgb(255, 192, 192)
    End Class

    Public Class CTrigger
        Public ClearRecentFilesFlag As Boolean = False
    End Class

End Class
