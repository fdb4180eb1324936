' Provides shared XML read and write helpers that derived classes use to implement LoadFile and
' SaveFile. The read helpers take an element and a name, find the first matching descendant
' element or attribute, and return the supplied default when the node is absent, the parent is
' Nothing or the text does not parse. The write helpers emit one element per value through an
' XmlWriter. The path helpers store paths relative to the application folder and expand them to
' full paths on reading. A CVersion stamp, filled from the running application, is written and
' read under a version element.
Imports System.Xml

Public MustInherit Class CXmlBase

    ''' <summary>
    ''' Starts as the running application's title and version. The property returns this same
    ''' instance, so a derived class can overwrite its fields through ReadVersion.
    ''' </summary>
    Private mVersion As New CVersion()

#Region "Property"
    Public ReadOnly Property Version() As CVersion
        Get
            Return mVersion
        End Get
    End Property

#End Region

#Region "MustOverride"
    Public MustOverride Sub LoadFile(ByVal filePath As String)
    Public MustOverride Sub SaveFile(ByVal filePath As String)
#End Region

#Region "Read"
    ''' <summary>
    ''' Versionを読み込みます.
    ''' </summary>
    ''' <param name="root">ルートノード</param>
    ''' <param name="version">Version出力先</param>
    Protected Sub ReadVersion(ByVal root As XmlElement, ByVal version As CVersion)
        ' Each field is read with its current value as the default, so missing child elements keep
        ' what the object already held.
        With version
            Dim versionElement As XmlElement = ReadElement(root, "version")
            If Not versionElement Is Nothing Then
                .Title = ReadElementValue(versionElement, "title", .Title)
                .Major = ReadElementValue(versionElement, "major", .Major)
                .Minor = ReadElementValue(versionElement, "minor", .Minor)
                .Revision = ReadElementValue(versionElement, "revision", .Revision)
            End If
        End With
    End Sub
    Protected Function ReadElement(ByVal parentElement As XmlElement, ByVal elementName As String) As XmlElement
        ' GetElementsByTagName searches all descendants, not just direct children. The first match
        ' in document order is returned, even if it is nested inside another section.
        Dim nodeList As XmlNodeList = parentElement.GetElementsByTagName(elementName)
        If nodeList.Count > 0 Then
            Return CType(nodeList.Item(0), XmlElement)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' xmlElement配下のelementNameのInnerText
    ''' </summary>
    Protected Function ReadElementValue(ByVal parentElement As XmlElement, ByVal elementName As String) As String
        Return ReadElementValue(parentElement, elementName, "")
    End Function
    ''' <summary>
    ''' xmlElement配下のelementNameのInnerText
    ''' </summary>
    ''' <param name="defaultValue">エレメントがない場合に返すデフォルト値</param>
    Protected Function ReadElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As String) As String
        ' Returns the InnerText of the first descendant with that name, so any markup inside it is
        ' flattened to text. An element that exists but is empty returns "" rather than the
        ' default.
        If parentElement Is Nothing Then Return defaultValue
        Dim nodeList As XmlNodeList = parentElement.GetElementsByTagName(elementName)
        If nodeList.Count > 0 Then
            Return nodeList.Item(0).InnerText
        End If
        Return defaultValue
    End Function
    ''' <summary>
    ''' xmlElement配下のelementNameのInnerText
    ''' </summary>
    ''' <param name="defaultValue">エレメントがない場合に返すデフォルト値</param>
    Protected Function ReadElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As Boolean) As Boolean
        If parentElement Is Nothing Then Return defaultValue
        Dim xmlValue As String = ReadElementValue(parentElement, elementName)
        Dim val As Boolean
        ' Boolean.TryParse accepts "True" and "False" in any case, which matches what the Boolean
        ' WriteElement writes. Other text, such as "1", gives the default.
        If Boolean.TryParse(xmlValue, val) Then
            Return val
        End If
        Return defaultValue
    End Function
    ''' <summary>
    ''' xmlElement配下のelementNameのInnerText
    ''' </summary>
    ''' <param name="defaultValue">エレメントがない場合に返すデフォルト値</param>
    Protected Function ReadElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As Integer) As Integer
        If parentElement Is Nothing Then Return defaultValue
        Dim xmlValue As String = ReadElementValue(parentElement, elementName)
        Dim val As Integer
        If Integer.TryParse(xmlValue, val) Then
            Return val
        End If
        Return defaultValue
    End Function
    ''' <summary>
    ''' xmlElement配下のelementNameのInnerText
    ''' </summary>
    ''' <param name="defaultValue">エレメントがない場合に返すデフォルト値</param>
    Protected Function ReadElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As Single) As Single
        ' There is no null check here. The string overload returns "" for a Nothing parent, which
        ' fails TryParse and yields the default.
        Dim xmlValue As String = ReadElementValue(parentElement, elementName)
        Dim val As Single
        If Single.TryParse(xmlValue, val) Then
            Return val
        End If
        Return defaultValue
    End Function
    Protected Function ReadElementAttr(ByVal element As XmlElement, ByVal attrName As String) As String
        Return ReadElementAttr(element, attrName, "")
    End Function

    Protected Function ReadElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As String) As String
        If element Is Nothing Then Return defaultValue
        Dim value As String = element.GetAttribute(attrName)
        ' GetAttribute returns an empty string for a missing attribute, so absence is tested with
        ' HasAttribute. The typed overloads below test Length because they pass "" as the default.
        If Not element.HasAttribute(attrName) Then Return defaultValue
        ' An attribute that is present but empty returns "".
        Return value
    End Function
    Protected Function ReadElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As Boolean) As Boolean
        If element Is Nothing Then Return defaultValue
        Dim value As String = ReadElementAttr(element, attrName)
        Dim val As Boolean
        ' An empty attribute and an absent one are treated alike, and both give the default.
        If value.Length > 0 AndAlso Boolean.TryParse(value, val) Then
            Return val
        End If
        Return defaultValue
    End Function
    Protected Function ReadElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As Integer) As Integer
        If element Is Nothing Then Return defaultValue
        Dim value As String = ReadElementAttr(element, attrName)
        Dim val As Integer
        If value.Length > 0 AndAlso Integer.TryParse(value, val) Then
            Return val
        End If
        Return defaultValue
    End Function
    ''' <summary>
    ''' xmlElement配下のelementNameのInnerText
    ''' </summary>
    Protected Function ReadElementPathValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultPath As String) As String
        ' The stored text is expanded with GetFullPath, which resolves relative paths against the
        ' process's current directory. An invalid path returns defaultPath, and an empty value is
        ' returned as it is.
        If parentElement Is Nothing Then Return defaultPath
        Dim path As String = ReadElementValue(parentElement, elementName, defaultPath)
        Dim retPath As String
        If path.Length > 0 Then
            Try
                retPath = IO.Path.GetFullPath(ReadElementValue(parentElement, elementName, defaultPath))
            Catch ex As Exception
                retPath = defaultPath
            End Try
        Else
            Return path
        End If
        Return retPath
    End Function
#End Region

#Region "Write"

    ''' <summary>
    ''' Writes the four fields as child elements in the order title, major, minor, revision.
    ''' ReadVersion looks them up by name, so reading does not depend on this order.
    ''' </summary>
    Protected Sub WriteVersion(ByVal wr As XmlWriter, ByVal version As CVersion)
        With version
            wr.WriteStartElement("version")
            WriteElement(wr, "title", .Title)
            WriteElement(wr, "major", .Major)
            WriteElement(wr, "minor", .Minor)
            WriteElement(wr, "revision", .Revision)
            wr.WriteEndElement()
        End With
    End Sub

    Protected Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As Integer)
        WriteElement(wr, name, value.ToString)
    End Sub
    Protected Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As Single)
        WriteElement(wr, name, value.ToString)
    End Sub
    Protected Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As Boolean)
        WriteElement(wr, name, value.ToString)
    End Sub
    ''' <summary>
    ''' All typed overloads end here. WriteValue escapes the text, and the reader gets it back
    ''' through InnerText.
    ''' </summary>
    Protected Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String)
        wr.WriteStartElement(name)
        wr.WriteValue(value)
        wr.WriteEndElement()
    End Sub
    Protected Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String, ByVal attName As String, ByVal attValue As String)
        wr.WriteStartElement(name)
        wr.WriteAttributeString(attName, attValue)
        wr.WriteValue(value)
        wr.WriteEndElement()
    End Sub

    Protected Sub WriteElementPath(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String)
        WriteElementPath(wr, name, value, "", "")
    End Sub
    ''' <summary>
    ''' The path is first made full, then the application folder prefix and its backslash are
    ''' removed. So &lt;app&gt;\data\list.csv is stored as data\list.csv, while paths outside that
    ''' folder stay absolute. An invalid path is written as an empty element, and the attribute is
    ''' written only when attName is not empty.
    ''' </summary>
    Protected Sub WriteElementPath(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String, ByVal attName As String, ByVal attValue As String)
        If value.Length > 0 Then
            Try
                value = IO.Path.GetFullPath(value).Replace(My.Application.Info.DirectoryPath & "\", "")
            Catch ex As Exception
                value = ""
            End Try
        End If
        wr.WriteStartElement(name)
        If attName.Length > 0 Then
            wr.WriteAttributeString(attName, attValue)
        End If
        wr.WriteValue(value)
        wr.WriteEndElement()
    End Sub
#End Region

#Region "Inner class"
    ''' <summary>
    ''' Version stamp that holds a title and three integer parts, filled in from the running
    ''' application's assembly info.
    ''' </summary>
    Public Class CVersion
        Private mTitle As String
        Private mMajor As Integer
        Private mMinor As Integer
        Private mRevision As Integer
        Public Property Title() As String
            Get
                Return mTitle
            End Get
            Set(ByVal value As String)
                mTitle = value
            End Set
        End Property
        Public Property Major() As Integer
            Get
                Return mMajor
            End Get
            Set(ByVal value As Integer)
                mMajor = value
            End Set
        End Property
        Public Property Minor() As Integer
            Get
                Return mMinor
            End Get
            Set(ByVal value As Integer)
                mMinor = value
            End Set
        End Property
        Public Property Revision() As Integer
            Get
                Return mRevision
            End Get
            Set(ByVal value As Integer)
                mRevision = value
            End Set
        End Property
        Public Sub New()
            With My.Application.Info
                mTitle = .Title
                mMajor = .Version.Major
                mMinor = .Version.Minor
                mRevision = .Version.Revision
            End With
        End Sub
        Public Function GetVersionValue() As Integer
            Return GetVersionValue(mMajor, mMinor, mRevision)
        End Function
        Private Function GetVersionValue(ByVal major As Integer, ByVal minor As Integer, ByVal revision As Integer) As Integer
            ' Packs the parts into one number for comparison; for example, 1.2.3 gives 1002003.
            ' The ordering holds only while minor and revision stay below 1000.
            Return major * 1000000 + minor * 1000 + revision
        End Function
        ''' <summary>
        ''' Positive when this version is newer than the given one, zero when they are equal, and
        ''' negative when it is older. For example, 1.11.0 against 1.10.5 gives 1011000 - 1010005 =
        ''' 995.
        ''' </summary>
        Public Function CheckVersion(ByVal major As Integer, ByVal minor As Integer, ByVal revision As Integer) As Integer
            Return GetVersionValue() - GetVersionValue(major, minor, revision)
        End Function
    End Class
#End Region
End Class
