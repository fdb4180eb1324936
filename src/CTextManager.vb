' Holds a list of text lines that are loaded from and saved to a file with one encoding (Shift-JIS
' unless changed), plus a separate Text string and the last path used. LoadFile and SaveFile read
' and write the line list only, and they set FilePath only after the file work finishes without
' error. GetTextList, SetTextList and Clone copy the line list, while TextList exposes the live
' list.
Imports System.IO
Imports System.Text

''' <summary>
''' テキストデータを保持します。
''' </summary>
''' <remarks></remarks>
Public Class CTextManager

    ''' <summary>
    ''' Independent of mTextList: loading and saving neither read nor change it.
    ''' </summary>
    Private mText As String = ""
    Private mTextList As New List(Of String)
    Private mFilePath As String = ""
    ''' <summary>
    ''' Used for both reading and writing, so set it before LoadFile to read a file in another
    ''' encoding.
    ''' </summary>
    Private mEncoding As Encoding = Encoding.GetEncoding("Shift-JIS")

    ''' <summary>
    ''' テキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(value As String)
            mText = value
        End Set
    End Property

    ''' <summary>
    ''' テキスト行のコレクション
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TextList() As List(Of String)
        Get
            Return mTextList
        End Get
    End Property
    ''' <summary>
    ''' テキスト行のコレクションのコピーを返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTextList() As List(Of String)
        Dim newList As New List(Of String)
        ' Strings are immutable, so copying the references gives the caller a list it can change
        ' without affecting this object.
        For Each s As String In mTextList
            newList.Add(s)
        Next
        Return newList
    End Function
    ''' <summary>
    ''' テキスト行のコレクションをコピーします。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Sub SetTextList(ByVal textList As List(Of String))
        ' Passing this object's own TextList leaves it empty, because the list is cleared before
        ' the loop reads it.
        mTextList.Clear()
        For Each s As String In textList
            mTextList.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' ファイルパス
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FilePath() As String
        Get
            Return mFilePath
        End Get
        Set(value As String)
            mFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' 文字コード
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Encoding() As Encoding
        Get
            Return mEncoding
        End Get
        Set(value As Encoding)
            mEncoding = value
        End Set
    End Property


    ''' <summary>
    ''' ファイルを読み込んで展開します。
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    ''' <remarks></remarks>
    Public Sub LoadFile(ByVal filePath As String)
        ' Cleared first, so an empty or missing path returns with an empty list and leaves
        ' FilePath unchanged.
        mTextList.Clear()

        If filePath.Length = 0 Then Return
        If My.Computer.FileSystem.FileExists(filePath) = False Then Return

        Using sr As New StreamReader(filePath, mEncoding)
            ' ReadLine removes line endings, and a final newline adds no extra entry: "a\r\nb\r\n"
            ' gives two lines, "a" and "b".
            Do Until sr.EndOfStream
                Dim line As String = sr.ReadLine
                mTextList.Add(line)
            Loop
        End Using
        mFilePath = filePath
    End Sub

    ''' <summary>
    ''' Setの内容をファイルに書き込みます。
    ''' </summary>
    ''' <param name="filePath">保存先ファイルパス</param>
    ''' <remarks></remarks>
    Public Sub SaveFile(ByVal filePath As String)
        ' A bare file name such as "out.txt" gives an empty directory path, so no folder is
        ' created and the file goes to the current directory.
        Dim dirPath As String = Path.GetDirectoryName(filePath)

        If dirPath.Length > 0 Then
            If My.Computer.FileSystem.DirectoryExists(dirPath) = False Then
                My.Computer.FileSystem.CreateDirectory(dirPath)
            End If
        End If
        ' False overwrites any existing file. WriteLine ends every line, including the last, so
        ' "a" and "b" are written as "a\r\nb\r\n".
        Using sw As New StreamWriter(filePath, False, mEncoding)
            For Each line As String In mTextList
                sw.WriteLine(line)
            Next
        End Using
        mFilePath = filePath
    End Sub

    ''' <summary>
    ''' クローンを作成します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As CTextManager
        ' Copies Text and the lines only. The clone keeps the default Shift-JIS encoding and an
        ' empty FilePath.
        Dim newItem As New CTextManager
        With newItem
            .Text = mText
            .SetTextList(GetTextList)
        End With
        Return newItem
    End Function


    ''' <summary>
    ''' 文字列を返します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Dim s As New StringBuilder
        ' Reports the line count, not the lines themselves.
        s.AppendLine(String.Format("Text={0}", mText))
        s.AppendLine(String.Format("TextCount={0}", mTextList.Count))
        Return s.ToString
    End Function

End Class
