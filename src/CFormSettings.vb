' Saves and restores window geometry, grid column widths, per-name view window state, the recent
' file list and a font name list through one XML file. GetFormSettings and GetViewFormSettings
' copy state from live forms into in-memory dictionaries. SetFormSettings and SetViewFormSettings
' apply that state back to the forms. LoadFile rebuilds every store from XML, and SaveFile writes
' them out, dropping view entries whose expiry has passed. The key derivation in GetFormKey and
' GetDataGridViewKey must give the same result at capture, save, load and apply, or stored entries
' are never found again.
Option Strict Off
Option Explicit On

Imports System.Xml

Public Class CFormSettings
  Inherits CXmlBase

  ''' <summary>
  ''' Shared with the recent file manager; it supplies the recent file cap and the number of days a
  ''' view entry stays alive.
  ''' </summary>
  Private mConfig As CConfig
  ''' <summary>
  ''' Keyed by the snake-case key from GetFormKey, which is also the XML element name written for
  ''' each form.
  ''' </summary>
  Private mFormDictionary As Dictionary(Of String, CForm)
  ''' <summary>
  ''' Keyed by view name rather than by CForm.Key, because every CViewForm gets the same Key from
  ''' frmView's type.
  ''' </summary>
  Private mViewFormDictionary As Dictionary(Of String, CViewForm)
  Private mRecentFileManager As CRecentFileManager
  Private mFontNameList As List(Of String)


  Public Class CRecentFileManager
    Private mConfig As CConfig
    ''' <summary>
    ''' Holds a full path once set through AddRecentFile or LoadFile; SaveFile writes it relative
    ''' via Common.GetRelPath.
    ''' </summary>
    Private mLastFilePath As String = ""
    ''' <summary>
    ''' Ordered oldest first, newest last; AddRecentFile trims from the front and GetFilePathList
    ''' reads from the back.
    ''' </summary>
    Private mRecentFilePathList As New List(Of String)


    Public Property LastFilePath() As String
      Get
        Return Me.mLastFilePath
      End Get
      Set(ByVal value As String)
        Me.mLastFilePath = value
      End Set
    End Property

    Public Property RecentFilePathList() As List(Of String)
      Get
        Return Me.mRecentFilePathList
      End Get
      Set(ByVal value As List(Of String))
        Me.mRecentFilePathList = value
      End Set
    End Property

    Public Sub New(ByVal config As CConfig)
      Me.mConfig = config
    End Sub

    Public Sub ClearRecentFiles()
      Me.mRecentFilePathList.Clear()
    End Sub


    ''' <summary>
    ''' Empty paths and paths to missing files are ignored, and neither LastFilePath nor the list
    ''' changes. Example with a cap of 3 and list [a,b,c]: adding b gives [a,c,b]; adding d then
    ''' gives [a,c,b,d], trimmed to [c,b,d].
    ''' </summary>
    Public Sub AddRecentFile(ByVal filePath As String)

      If filePath.Length = 0 Then Exit Sub

      If My.Computer.FileSystem.FileExists(filePath) = False Then Exit Sub

      ' Normalising first lets a relative and an absolute spelling of the same file count as one
      ' duplicate.
      Dim fullPath As String = System.IO.Path.GetFullPath(filePath)
      Me.mLastFilePath = fullPath

      Dim max As Integer = Me.mRecentFilePathList.Count()
      ' Walking backwards keeps RemoveAt from shifting the indexes still to be visited, so every
      ' exact-string duplicate is removed.
      For i As Integer = max - 1 To 0 Step -1
        If Me.mRecentFilePathList(i) = fullPath Then
          Me.mRecentFilePathList.RemoveAt(i)
        End If
      Next

      Me.mRecentFilePathList.Add(fullPath)

      ' The cap is clamped to at least 1, so the file just added always survives the trim.
      Dim recentFileCount As Integer = Math.Max(1, Me.mConfig.File.RecentFileCount)
      While mRecentFilePathList.Count > recentFileCount
        mRecentFilePathList.RemoveAt(0)
      End While
    End Sub

    ''' <summary>
    ''' Returns the newest paths first, skipping files that no longer exist, up to RecentFileCount
    ''' entries. The stored list is not changed. A cap of zero or less gives an empty result,
    ''' because the count check runs before the first add.
    ''' </summary>
    Public Function GetFilePathList() As List(Of String)

      Dim max As Integer
      Dim recentFileCount As Integer = Me.mConfig.File.RecentFileCount
      Dim filePathList As New List(Of String)

      max = Me.mRecentFilePathList.Count()
      For i As Integer = max - 1 To 0 Step -1
        If filePathList.Count >= recentFileCount Then Exit For
        Dim filePath = Me.mRecentFilePathList(i)
        If My.Computer.FileSystem.FileExists(filePath) = True Then
          filePathList.Add(filePath)
        End If
      Next

      Return filePathList
    End Function

  End Class


  ''' <summary>
  ''' Builds the per-grid key that links stored column widths to a control. One leading "uc" and
  ''' then one leading "lst" are stripped, and "ID" becomes "Id" so it stays one word. Example:
  ''' "ucPlayerList" gives "player_list", and "lstItemID" gives "ItemId" and then "item_id".
  ''' </summary>
  Public Shared Function GetDataGridViewKey(ByVal controlName As String) As String
    controlName = controlName.Replace("ID", "Id")
    If controlName.IndexOf("uc") = 0 Then
      ' VB Replace with start 1 and count 1 removes only the first occurrence, which the IndexOf
      ' test has shown to be the prefix.
      controlName = Replace(controlName, "uc", "", 1, 1)
    End If
    If controlName.IndexOf("lst") = 0 Then
      controlName = Replace(controlName, "lst", "", 1, 1)
    End If
    Return GetKey(controlName)
  End Function

  Public Shared Function GetFormKey(ByVal type As Type) As String
    Return GetFormKey(type.ToString())
  End Function

  ''' <summary>
  ''' Same scheme as GetDataGridViewKey, stripping a leading "frm" and adding "_form". Example:
  ''' "frmPlayerList" gives "player_list_form". The result is also used as an XML element name by
  ''' SaveFile_Form.
  ''' </summary>
  Public Shared Function GetFormKey(ByVal typeString As String) As String
    typeString = typeString.Replace("ID", "Id")
    If typeString.IndexOf("frm") = 0 Then
      typeString = Replace(typeString, "frm", "", 1, 1)
    End If
    Return GetKey(typeString) + "_form"
  End Function

  ''' <summary>
  ''' Lower-cases the name and puts "_" before each character after the first whose original differs
  ''' from its lower-case form. Example: "PlayerId" gives "player_id". Consecutive capitals each get
  ''' an underscore, which is why "ID" is rewritten to "Id" beforehand.
  ''' </summary>
  Private Shared Function GetKey(ByVal name As String) As String
    Dim lowerName As String = name.ToLower()
    Dim sb As New System.Text.StringBuilder

    Dim max As Integer = Math.Min(name.Length, lowerName.Length)
    For i As Integer = 0 To max - 1
      Dim c = lowerName.Substring(i, 1)
      If i > 0 AndAlso name.Substring(i, 1) <> c Then
        sb.Append("_")
      End If
      sb.Append(c)
    Next

    Return sb.ToString()
  End Function

  ''' <summary>
  ''' Column widths for one grid, keyed by column header text, so columns that share a header text
  ''' share one stored width.
  ''' </summary>
  Public Class CDataGridView
    Private mKey As String
    Private mColWidthDictionary As New Dictionary(Of String, Integer)

    Default Public Property ColWidth(ByVal headerText As String) As Integer
      Get
        ' Zero doubles as "no stored width"; the apply code and SaveFile_DataGridView both skip
        ' widths that are not positive.
        If Me.mColWidthDictionary.ContainsKey(headerText) = True Then
          Return Me.mColWidthDictionary(headerText)
        End If
        Return 0
      End Get
      Set(ByVal value As Integer)
        ' The setter adds or overwrites, so assigning never throws on a new or repeated header.
        If Me.mColWidthDictionary.ContainsKey(headerText) = True Then
          Me.mColWidthDictionary(headerText) = value
        Else
          Me.mColWidthDictionary.Add(headerText, value)
        End If
      End Set
    End Property

    Public ReadOnly Property Key() As String
      Get
        Return Me.mKey
      End Get
    End Property

    Public Sub New(ByVal key As String)
      Me.mKey = key
    End Sub

    Public ReadOnly Property ColWidthDictionary() As Dictionary(Of String, Integer)
      Get
        Return Me.mColWidthDictionary
      End Get
    End Property

    Public Function GetColHeaderTextList() As List(Of String)
      Dim colHeaderTextList As New List(Of String)
      For Each e In Me.mColWidthDictionary.Keys
        colHeaderTextList.Add(e)
      Next
      Return colHeaderTextList
    End Function
  End Class


  ''' <summary>
  ''' Stored geometry and grid widths for one form. A zero Size means nothing has been captured, and
  ''' SetFormSettings then leaves the window as designed.
  ''' </summary>
  Public Class CForm
    Private mKey As String
    Private mLocation As New System.Drawing.Point
    Private mSize As New System.Drawing.Size
    Private mDataGridViewDictionary As New Dictionary(Of String, CDataGridView)

    Public ReadOnly Property Key() As String
      Get
        Return Me.mKey
      End Get
    End Property

    Public Property Location() As Drawing.Point
      Get
        Return Me.mLocation
      End Get
      Set(ByVal value As Drawing.Point)
        Me.mLocation = value
      End Set
    End Property

    Public Property Size() As Drawing.Size
      Get
        Return Me.mSize
      End Get
      Set(ByVal value As Drawing.Size)
        Me.mSize = value
      End Set
    End Property

    Public ReadOnly Property Rectangle() As Rectangle
      Get
        Return New Rectangle(Me.mLocation.X, Me.Location.Y, Me.mSize.Width, Me.mSize.Height)
      End Get
    End Property

    Public ReadOnly Property DataGridViewDictionary() As Dictionary(Of String, CDataGridView)
      Get
        Return Me.mDataGridViewDictionary
      End Get
    End Property

    ''' <summary>
    ''' Returns Nothing for an unknown grid key; the setter adds or overwrites.
    ''' </summary>
    Default Public Property DataGridView(ByVal key As String) As CDataGridView
      Get
        If Me.mDataGridViewDictionary.ContainsKey(key) = True Then
          Return Me.mDataGridViewDictionary(key)
        End If
        Return Nothing
      End Get
      Set(ByVal value As CDataGridView)
        If Me.mDataGridViewDictionary.ContainsKey(key) = True Then
          Me.mDataGridViewDictionary(key) = value
        Else
          Me.mDataGridViewDictionary.Add(key, value)
        End If
      End Set
    End Property

    Public Sub New(ByVal key As String)
      Me.mKey = key
    End Sub

    Public Function GetDataGridViewKeyList() As List(Of String)
      Dim keyList As New List(Of String)
      For Each dataGridViewKey In Me.mDataGridViewDictionary.Keys
        keyList.Add(dataGridViewKey)
      Next
      Return keyList
    End Function

  End Class


  ''' <summary>
  ''' Per-instance state for view windows, identified by Name; Expires decides whether SaveFile
  ''' keeps the entry.
  ''' </summary>
  Public Class CViewForm
    Inherits CForm
    Private mName As String
    Private mExpires As Date
    Private mVisible As Boolean = True
    Private mTopMost As Boolean = False
    Private mLocationLocked As Boolean = False

    Public ReadOnly Property Name() As String
      Get
        Return Me.mName
      End Get
    End Property

    Public Property Expires() As Date
      Get
        Return Me.mExpires
      End Get
      Set(ByVal value As Date)
        Me.mExpires = value
      End Set
    End Property

    Public Property Visible() As Boolean
      Get
        Return Me.mVisible
      End Get
      Set(ByVal value As Boolean)
        Me.mVisible = value
      End Set
    End Property

    Public Property TopMost() As Boolean
      Get
        Return Me.mTopMost
      End Get
      Set(ByVal value As Boolean)
        Me.mTopMost = value
      End Set
    End Property

    Public Property LocationLocked() As Boolean
      Get
        Return Me.mLocationLocked
      End Get
      Set(ByVal value As Boolean)
        Me.mLocationLocked = value
      End Set
    End Property

    Public Sub New(ByVal name As String)
      ' Every view entry shares the frmView form key, so the name is what tells view entries
      ' apart.
      MyBase.New(CFormSettings.GetFormKey(GetType(frmView)))
      Me.mName = name
      ' A fresh entry lives one day unless GetViewFormSettings or LoadFile_ViewForm sets a
      ' different expiry.
      Me.mExpires = Date.Now.AddDays(1)
    End Sub
  End Class

  ''' <summary>
  ''' Adds the main window's menu toggle states; both default to True when nothing has been stored.
  ''' </summary>
  Public Class CMainForm
    Inherits CForm
    Private mPlayerNoVisible As Boolean = True
    Private mStatusBarVisible As Boolean = True

    Public Property PlayerNoVisible() As Boolean
      Get
        Return Me.mPlayerNoVisible
      End Get
      Set(ByVal value As Boolean)
        Me.mPlayerNoVisible = value
      End Set
    End Property

    Public Property StatusBarVisible() As Boolean
      Get
        Return Me.mStatusBarVisible
      End Get
      Set(ByVal value As Boolean)
        Me.mStatusBarVisible = value
      End Set
    End Property

    Public Sub New(ByVal key As String)
      MyBase.New(key)
    End Sub
  End Class


  ''' <summary>
  ''' Default indexer over form entries: the getter gives Nothing for a missing key, and the setter
  ''' adds or replaces.
  ''' </summary>
  Default Public Property Form(ByVal key As String) As CFormSettings.CForm
    Get
      If Me.mFormDictionary.ContainsKey(key) = True Then
        Return Me.mFormDictionary(key)
      End If
      Return Nothing
    End Get
    Set(ByVal value As CFormSettings.CForm)
      If Me.mFormDictionary.ContainsKey(key) = True Then
        Me.mFormDictionary(key) = value
      Else
        Me.mFormDictionary.Add(key, value)
      End If
    End Set
  End Property

  ''' <summary>
  ''' Same lookup and add-or-replace behaviour as Form, but keyed by view name.
  ''' </summary>
  Public Property ViewForm(ByVal name As String) As CFormSettings.CViewForm
    Get
      If Me.mViewFormDictionary.ContainsKey(name) = True Then
        Return Me.mViewFormDictionary(name)
      End If
      Return Nothing
    End Get
    Set(ByVal value As CFormSettings.CViewForm)
      If Me.mViewFormDictionary.ContainsKey(name) = True Then
        Me.mViewFormDictionary(name) = value
      Else
        Me.mViewFormDictionary.Add(name, value)
      End If
    End Set
  End Property

  Public ReadOnly Property RecentFileManager() As CRecentFileManager
    Get
      Return Me.mRecentFileManager
    End Get
  End Property

  Public Property FontNameList() As List(Of String)
    Get
      Return Me.mFontNameList
    End Get
    Set(ByVal value As List(Of String))
      Me.mFontNameList = value
    End Set
  End Property


  ''' <summary>
  ''' Each collection is created here, so the properties never return Nothing before LoadFile runs.
  ''' </summary>
  Public Sub New(ByVal config As CConfig)
    MyBase.new()
    Me.mConfig = config
    Me.mFormDictionary = New Dictionary(Of String, CForm)
    Me.mViewFormDictionary = New Dictionary(Of String, CViewForm)
    Me.mRecentFileManager = New CRecentFileManager(Me.mConfig)
    Me.mFontNameList = New List(Of String)
  End Sub

  Public Function GetFormKeyList() As List(Of String)
    Dim keyList As New List(Of String)
    For Each key In Me.mFormDictionary.Keys
      keyList.Add(key)
    Next
    Return keyList
  End Function

  Public Function GetViewFormNameList() As List(Of String)
    Dim nameList As New List(Of String)
    For Each name In Me.mViewFormDictionary.Keys
      nameList.Add(name)
    Next
    Return nameList
  End Function

  ''' <summary>
  ''' The icon is set even when no settings are stored for this form. The key comes from the runtime
  ''' type's ToString, which matches the Type overload used by GetFormSettings.
  ''' </summary>
  Public Sub SetFormSettings(ByVal frm As System.Windows.Forms.Form)

    frm.Icon = My.Resources.cpn_s

    Dim formKey As String = CFormSettings.GetFormKey(frm.GetType().ToString())
    Dim formSettings = Me.Form(formKey)

    If formSettings Is Nothing Then Exit Sub

    Dim mainForm As frmMain
    Dim mainFormSettings As CFormSettings.CMainForm

    With formSettings
      ' A zero width or height means no geometry was captured, so both location and size stay as
      ' designed.
      If .Size.Width > 0 AndAlso .Size.Height > 0 Then
        ' The location is applied only when Common.CheckIntersectScreen accepts the stored
        ' rectangle, but the size is applied in either case.
        If Common.CheckIntersectScreen(.Rectangle) = True Then
          frm.Location = .Location
        End If
        frm.Size = .Size
      End If
    End With

    ' Grid widths are applied after resizing, so columns marked Fill are already sized to the new
    ' client width.
    Me.SetFormSettings_Control(frm, formSettings)

    ' Exact type checks on both sides mean a subclass of frmMain or of CMainForm does not get its
    ' menu states restored.
    If formSettings.GetType() Is GetType(CFormSettings.CMainForm) AndAlso _
       frm.GetType() Is GetType(frmMain) Then
      mainFormSettings = CType(formSettings, CFormSettings.CMainForm)
      mainForm = CType(frm, frmMain)
      With mainFormSettings
        mainForm.miVPlayerNo.Checked = .PlayerNoVisible
        mainForm.miVStatusBar.Checked = .StatusBarVisible
      End With
    End If
  End Sub

  ''' <summary>
  ''' Depth-first walk of the whole control tree; every grid found is matched against the same form
  ''' entry.
  ''' </summary>
  Private Sub SetFormSettings_Control(ByVal target As System.Windows.Forms.Control, _
                                      ByVal form As CFormSettings.CForm)

    If TypeOf (target) Is ICustomDataGridView Then
      Me.SetFormSettings_DataGridView(CType(target, ICustomDataGridView), form)
    End If

    ' Children of a grid control are searched too, so nested grids are not missed.
    For Each e As Control In target.Controls
      Me.SetFormSettings_Control(e, form)
    Next
  End Sub

  ''' <summary>
  ''' Columns are matched by header text, so renaming a column header orphans its stored width.
  ''' </summary>
  Private Sub SetFormSettings_DataGridView(ByVal target As ICustomDataGridView, _
                                           ByVal form As CFormSettings.CForm)
    Dim gridView As DataGridView = target.DataGridView

    Dim dataGridViewKey As String = CFormSettings.GetDataGridViewKey(target.DataGridViewName)
    Dim dgvSettings = form.DataGridView(dataGridViewKey)

    If dgvSettings Is Nothing Then Exit Sub

    With dgvSettings
      Dim max As Integer = gridView.ColumnCount
      For i As Integer = 0 To max - 1
        Dim key As String = gridView.Columns(i).HeaderText
        ' Fill columns are skipped because their width comes from the layout, and a stored value
        ' would be overridden anyway.
        If gridView.Columns(i).AutoSizeMode <> DataGridViewAutoSizeColumnMode.Fill Then
          Dim width As Integer = .ColWidth(key)
          If width > 0 Then
            gridView.Columns(i).Width = width
          End If
        End If
      Next
    End With
  End Sub


  ''' <summary>
  ''' Only location, top-most and lock state are applied; the stored Visible flag is not used here.
  ''' </summary>
  Public Sub SetViewFormSettings(ByVal frm As frmView, ByVal name As String)

    frm.Icon = My.Resources.cpn_s

    Dim viewFormSettings As CFormSettings.CViewForm = Me.ViewForm(name)

    If viewFormSettings Is Nothing Then Exit Sub

    With viewFormSettings
      ' The view's size is not stored, so the on-screen check pairs the stored location with the
      ' form's current size.
      Dim rect As New Rectangle(.Location.X, .Location.Y, frm.Size.Width, frm.Size.Height)
      If Common.CheckIntersectScreen(rect) = True Then
        frm.Location = .Location
      End If
      frm.TopMostFlag = .TopMost
      frm.LocationLocked = .LocationLocked
    End With
  End Sub

  ''' <summary>
  ''' First capture creates an entry of the right subclass and registers it, so later captures
  ''' update the same object.
  ''' </summary>
  Public Sub GetFormSettings(ByVal frm As System.Windows.Forms.Form)
    Dim formKey As String = CFormSettings.GetFormKey(frm.GetType())

    Dim formSettings = Me.Form(formKey)
    If formSettings Is Nothing Then
      If frm.GetType() Is GetType(frmMain) Then
        formSettings = New CFormSettings.CMainForm(formKey)
      Else
        formSettings = New CFormSettings.CForm(formKey)
      End If
      Me.Form(formKey) = formSettings
    End If

    If formSettings Is Nothing Then Exit Sub

    Dim mainForm As frmMain
    Dim mainFormSettings As CFormSettings.CMainForm

    With formSettings
      .Location = frm.Location
      .Size = frm.Size
      ' Grid entries are cleared before recapture, so grids no longer on the form disappear from
      ' the saved file.
      .DataGridViewDictionary.Clear()
    End With

    Me.GetFormSettings_Control(frm, formSettings)

    If formSettings.GetType() Is GetType(CFormSettings.CMainForm) AndAlso _
       frm.GetType() Is GetType(frmMain) Then
      mainFormSettings = CType(formSettings, CFormSettings.CMainForm)
      mainForm = CType(frm, frmMain)
      With mainFormSettings
        .PlayerNoVisible = mainForm.miVPlayerNo.Checked
        .StatusBarVisible = mainForm.miVStatusBar.Checked
      End With
    End If
  End Sub

  Private Sub GetFormSettings_Control(ByVal target As Control, _
                                      ByVal form As CFormSettings.CForm)

    If TypeOf (target) Is ICustomDataGridView Then
      Me.GetFormSettings_DataGridView(CType(target, ICustomDataGridView), form)
    End If

    For Each c As Control In target.Controls
      Me.GetFormSettings_Control(c, form)
    Next
  End Sub

  ''' <summary>
  ''' A new CDataGridView replaces any earlier one under the same key; if two grids on one form map
  ''' to one key, the last visited wins.
  ''' </summary>
  Private Sub GetFormSettings_DataGridView(ByVal target As ICustomDataGridView, _
                                           ByVal form As CFormSettings.CForm)
    Dim gridView As DataGridView = target.DataGridView
    Dim dataGridViewKey As String = CFormSettings.GetDataGridViewKey(target.DataGridViewName)

    Dim settings As New CFormSettings.CDataGridView(dataGridViewKey)
    With settings
      Dim max As Integer = gridView.ColumnCount
      For i As Integer = 0 To max - 1
        Dim key As String = gridView.Columns(i).HeaderText
        If gridView.Columns(i).AutoSizeMode <> DataGridViewAutoSizeColumnMode.Fill Then
          .ColWidth(key) = gridView.Columns(i).Width
        End If
      Next
    End With

    form.DataGridView(dataGridViewKey) = settings
  End Sub


  ''' <summary>
  ''' Each capture pushes the expiry to now plus FormSettingsFileViewInactive days, so views used
  ''' recently survive the next save.
  ''' </summary>
  Public Sub GetViewFormSettings(ByVal frm As frmView, ByVal name As String)

    Dim viewFormSettings = Me.ViewForm(name)
    If viewFormSettings Is Nothing Then
      viewFormSettings = New CFormSettings.CViewForm(name)
      Me.ViewForm(name) = viewFormSettings
    End If

    With viewFormSettings
      .Expires = Date.Now.AddDays(Me.mConfig.File.FormSettingsFileViewInactive)
      .Location = frm.Location
      .TopMost = frm.TopMostFlag
      .Visible = frm.Visible
      .LocationLocked = frm.LocationLocked
    End With
  End Sub

  ''' <summary>
  ''' An empty or missing path returns before anything is cleared, so the current in-memory settings
  ''' stay as they were.
  ''' </summary>
  Public Overrides Sub LoadFile(ByVal filePath As String)

    If filePath.Length = 0 Then Exit Sub

    If My.Computer.FileSystem.FileExists(filePath) = False Then Exit Sub

    Dim rootElement As XmlElement
    Dim document As New XmlDocument
    ' With no resolver, DTDs and external entities in the file are not fetched while loading.
    document.XmlResolver = Nothing
    document.Load(filePath)

    rootElement = document.DocumentElement
    ReadVersion(rootElement, Me.Version)

    With Me.mFormDictionary
      ' Each section is cleared and rebuilt; when a key repeats in the file, the first occurrence
      ' wins.
      .Clear()
      Dim targetElement As XmlElement = ReadElement(rootElement, "form")
      If targetElement IsNot Nothing Then
        Dim elements As XmlNodeList = targetElement.ChildNodes
        ' Every child of the form element is one form, and its element name is taken as the form
        ' key.
        For Each elm As XmlElement In elements
          Dim formSettings = Me.LoadFile_Form(elm)
          If formSettings IsNot Nothing Then
            If .ContainsKey(formSettings.Key) = False Then
              .Add(formSettings.Key, formSettings)
            End If
          End If
        Next
      End If
    End With

    With Me.mViewFormDictionary
      .Clear()
      Dim targetElement As XmlElement = ReadElement(rootElement, "view")
      If targetElement IsNot Nothing Then
        ' GetElementsByTagName searches all descendants, so item elements nested at any depth
        ' under view are read.
        Dim elements As XmlNodeList = targetElement.GetElementsByTagName("item")
        For Each elm As XmlElement In elements
          Dim viewFormSettings = Me.LoadFile_ViewForm(elm)
          If viewFormSettings IsNot Nothing Then
            If .ContainsKey(viewFormSettings.Name) = False Then
              .Add(viewFormSettings.Name, viewFormSettings)
            End If
          End If
        Next
      End If
    End With

    With Me.mRecentFileManager
      Dim recentFilePathList As New List(Of String)
      Dim datasElement As XmlElement = ReadElement(rootElement, "recent_file")
      If datasElement IsNot Nothing Then
        ' Paths are saved relative and resolved back to full paths here, mirroring
        ' Common.GetRelPath in SaveFile.
        .LastFilePath = Common.GetFullPath( _
                          ReadElementPathValue(datasElement, "last_file", .LastFilePath))
        ' Finds the inner recent_file elements, not the outer one, because GetElementsByTagName
        ' searches only descendants. Document order is kept, and the "no" attribute written by
        ' SaveFile is not read.
        Dim elements As XmlNodeList = datasElement.GetElementsByTagName("recent_file")
        For Each element As XmlElement In elements

          Try
            Dim recentFilePath As String = Common.GetFullPath(element.InnerText)
            recentFilePathList.Add(recentFilePath)
          Catch ex As Exception
          End Try

        Next
      End If
      ' The list is replaced as loaded and is not trimmed to the cap; trimming only happens in
      ' AddRecentFile.
      .RecentFilePathList = recentFilePathList
    End With

    Dim fontNames As New List(Of String)
    With fontNames
      Dim targetElement As XmlElement = ReadElement(rootElement, "font")
      If targetElement IsNot Nothing Then
        Dim elements As XmlNodeList = targetElement.GetElementsByTagName("item")
        For Each elm As XmlElement In elements
          Dim fontName As String = elm.InnerText
          .Add(fontName)
        Next
      End If
    End With
    ' Font names are kept in file order without removing duplicates.
    Me.mFontNameList = fontNames
  End Sub

  Private Function LoadFile_Form(ByVal elm As System.Xml.XmlElement) As CFormSettings.CForm
    Dim key As String = elm.Name
    If key.Length = 0 Then
      Return Nothing
    End If

    Dim formSettings As CFormSettings.CForm
    ' The main form is recognised by comparing with its derived key, so its menu flags are read
    ' only for that element.
    If GetFormKey(GetType(frmMain)) = key Then
      Dim mainFormSettings As New CMainForm(key)
      With mainFormSettings
        ' The object's current values are passed as fallbacks, so an absent element keeps the
        ' constructor default.
        .PlayerNoVisible = ReadElementValue(elm, "player_no_visible", .PlayerNoVisible)
        .StatusBarVisible = ReadElementValue(elm, "status_bar_visible", .StatusBarVisible)
      End With
      formSettings = mainFormSettings
    Else
      formSettings = New CFormSettings.CForm(key)
    End If

    With formSettings

      .Location = New System.Drawing.Point( _
                        ReadElementValue(elm, "left", .Location.X), _
                        ReadElementValue(elm, "top", .Location.Y))
      .Size = New System.Drawing.Size( _
                      ReadElementValue(elm, "width", .Size.Width), _
                      ReadElementValue(elm, "height", .Size.Height))

      ' The first data_grid_view element is the wrapper, and the inner data_grid_view elements
      ' each hold one grid.
      Dim targetElement As XmlElement = ReadElement(elm, "data_grid_view")

      If targetElement IsNot Nothing Then
        Dim elements As XmlNodeList = _
                targetElement.GetElementsByTagName("data_grid_view")
        For Each element As XmlElement In elements
          Dim dataGridViewSettings = LoadFile_DataGridView(element)
          If dataGridViewSettings IsNot Nothing Then
            ' Unlike the form dictionary, a repeated grid key here overwrites the earlier one, so
            ' the last occurrence wins.
            .DataGridView(dataGridViewSettings.Key) = dataGridViewSettings
          End If
        Next
      End If
    End With

    Return formSettings
  End Function

  ''' <summary>
  ''' A grid without a name attribute is dropped. col_width entries with non-integer text or an
  ''' empty header are also skipped.
  ''' </summary>
  Private Function LoadFile_DataGridView(ByVal elm As System.Xml.XmlElement) As CDataGridView
    Dim key As String = ReadElementAttr(elm, "name", "")
    If key.Length = 0 Then
      Return Nothing
    End If

    Dim DataGridViewSettings As New CFormSettings.CDataGridView(key)
    With DataGridViewSettings
      Dim elements As XmlNodeList = elm.GetElementsByTagName("col_width")
      For Each element As XmlElement In elements
        Dim headerText As String = ReadElementAttr(element, "text")

        Dim width As Integer
        If Integer.TryParse(element.InnerText, width) = True Then
          If headerText.Length > 0 Then
            .ColWidth(headerText) = width
          End If
        End If
      Next
    End With
    Return DataGridViewSettings
  End Function

  Private Function LoadFile_ViewForm(ByVal elm As System.Xml.XmlElement) As CFormSettings.CViewForm
    Dim name As String = ReadElementAttr(elm, "name", "")
    If name.Length = 0 Then
      Return Nothing
    End If

    Dim viewFormSettings As New CFormSettings.CViewForm(name)
    With viewFormSettings

      Dim expires As Date
      Dim v As String = ReadElementAttr(elm, "expires", "")
      ' A missing or unparseable expiry falls back to now plus the inactivity days, so the entry
      ' is not dropped on the next save.
      If v.Length = 0 OrElse Date.TryParse(v, expires) = False Then
        expires = Date.Now.AddDays(Me.mConfig.File.FormSettingsFileViewInactive)
      End If
      .Expires = expires

      .Location = New System.Drawing.Point( _
                        ReadElementValue(elm, "left", .Location.X), _
                        ReadElementValue(elm, "top", .Location.Y))

      .Visible = ReadElementValue(elm, "visible", .Visible)
      .TopMost = ReadElementValue(elm, "top_most", .TopMost)
      .LocationLocked = ReadElementValue(elm, "location_locked", .LocationLocked)
    End With
    Return viewFormSettings
  End Function

  ''' <summary>
  ''' The target directory is created when missing. Output is UTF-8 with tab indentation, and
  ''' sections are written in the order that LoadFile reads them by name.
  ''' </summary>
  Public Overrides Sub SaveFile(ByVal filePath As String)

    Dim dir As String = System.IO.Path.GetDirectoryName(filePath)
    If dir.Length > 0 AndAlso My.Computer.FileSystem.DirectoryExists(dir) = False Then
      My.Computer.FileSystem.CreateDirectory(dir)
    End If

    Dim settings As New XmlWriterSettings
    settings.Encoding = System.Text.Encoding.UTF8
    settings.Indent = True
    settings.IndentChars = ControlChars.Tab
    Using wr As XmlWriter = XmlWriter.Create(filePath, settings)

      wr.WriteStartElement("form_settings")

      Me.WriteVersion(wr, New CVersion())

      With Me.mFormDictionary
        wr.WriteStartElement("form")
        ' Iterates over a snapshot of the keys taken from the dictionary.
        Dim formKeyList As List(Of String) = Me.GetFormKeyList
        For Each key As String In formKeyList
          Dim formSettings = Me(key)
          If formSettings Is Nothing Then Continue For
          Me.SaveFile_Form(wr, formSettings)
        Next
        wr.WriteEndElement()
      End With

      With Me.mViewFormDictionary
        wr.WriteStartElement("view")
        ' Expired views are filtered inside SaveFile_ViewForm, so they vanish from the file and
        ' from the next load.
        For Each viewFormSettings As CFormSettings.CViewForm In Me.mViewFormDictionary.Values
          Me.SaveFile_ViewForm(wr, viewFormSettings)
        Next
        wr.WriteEndElement()
      End With

      With Me.mRecentFileManager
        wr.WriteStartElement("recent_file")
        Me.WriteElement(wr, "last_file", Common.GetRelPath(.LastFilePath))
        Dim filePathList As List(Of String) = .RecentFilePathList
        Dim max As Integer = filePathList.Count
        ' Written oldest first with a 1-based "no" attribute; LoadFile relies on document order
        ' instead.
        For i As Integer = 0 To max - 1
          Me.WriteElement(wr, "recent_file", Common.GetRelPath(filePathList(i)), "no", (i + 1).ToString())
        Next
        wr.WriteEndElement()
      End With

      With Me.mFontNameList
        wr.WriteStartElement("font")
        For Each fontName As String In Me.mFontNameList
          Me.WriteElement(wr, "item", fontName)
        Next
        wr.WriteEndElement()
      End With

      wr.WriteEndElement()

    End Using
  End Sub

  ''' <summary>
  ''' The form key becomes the element name, so it must stay a valid XML name; GetKey output of
  ''' letters, digits and underscores is.
  ''' </summary>
  Private Sub SaveFile_Form(ByVal wr As XmlWriter, ByVal form As CForm)

    wr.WriteStartElement(form.Key)

    With form
      Me.WriteElement(wr, "left", .Location.X)
      Me.WriteElement(wr, "top", .Location.Y)

      Me.WriteElement(wr, "width", .Size.Width)
      Me.WriteElement(wr, "height", .Size.Height)

      Dim dataGridViewKeyList As List(Of String) = .GetDataGridViewKeyList()
      ' The grid wrapper is written only when the form has at least one grid entry.
      If dataGridViewKeyList.Count > 0 Then
        wr.WriteStartElement("data_grid_view")
        For Each key In dataGridViewKeyList
          Dim dgvSettings = .DataGridView(key)
          If dgvSettings Is Nothing Then Continue For
          Me.SaveFile_DataGridView(wr, dgvSettings)
        Next
        wr.WriteEndElement()
      End If
    End With

    ' Exact type check: the main-form flags are written after the grid data, which LoadFile_Form
    ' reads by name and not by position.
    If form.GetType() Is GetType(CFormSettings.CMainForm) Then
      With CType(form, CFormSettings.CMainForm)
        Me.WriteElement(wr, "player_no_visible", .PlayerNoVisible)
        Me.WriteElement(wr, "status_bar_visible", .StatusBarVisible)
      End With
    End If
    wr.WriteEndElement()
  End Sub

  Private Sub SaveFile_DataGridView(ByVal wr As XmlWriter, _
                                    ByVal dataGridView As CFormSettings.CDataGridView)
    wr.WriteStartElement("data_grid_view")
    With dataGridView
      wr.WriteAttributeString("name", .Key)
      Dim colHeaderTextList As List(Of String) = .GetColHeaderTextList()
      For Each colHeaderText In colHeaderTextList
        Dim width As Integer = .ColWidth(colHeaderText)
        ' Widths that are not positive are omitted, matching ColWidth's use of 0 for a missing
        ' width.
        If width > 0 Then
          Me.WriteElement(wr, "col_width", width.ToString(), "text", colHeaderText)
        End If
      Next
    End With
    wr.WriteEndElement()
  End Sub

  Private Sub SaveFile_ViewForm(ByVal wr As XmlWriter, _
                                ByVal viewForm As CFormSettings.CViewForm)

    ' An entry whose expiry has passed is not written, so views not captured within the inactivity
    ' window are dropped.
    If viewForm.Expires < Date.Now Then Return

    With viewForm
      wr.WriteStartElement("item")
      wr.WriteAttributeString("name", .Name)
      ' Only the date part is written; the time of day is lost, and the date is read back through
      ' Date.TryParse.
      wr.WriteAttributeString("expires", .Expires.ToString("yyyy/MM/dd"))
      Me.WriteElement(wr, "left", .Location.X)
      Me.WriteElement(wr, "top", .Location.Y)
      Me.WriteElement(wr, "visible", .Visible)
      Me.WriteElement(wr, "top_most", .TopMost)
      Me.WriteElement(wr, "location_locked", .LocationLocked)
      wr.WriteEndElement()
    End With
  End Sub
End Class
