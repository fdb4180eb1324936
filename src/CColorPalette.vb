' Keeps a most-recently-used list of colours as packed integers, newest first. InsertColor moves
' or adds a colour to the front, LoadFile appends integers read one per line from a UTF-8 text
' file, and SaveFile writes back only the leading MaxCount entries.
Imports System.IO

Public Class CColorPalette
	Inherits List(Of Integer)
	Private mMaxCount As Integer = 16
	Public ReadOnly Property MaxCount() As Integer
		Get
			Return mMaxCount
		End Get
	End Property

    ''' <summary>
    ''' The first existing copy of the colour is removed before it is reinserted at index 0; the
    ''' list is not trimmed to MaxCount here, only when saving.
    ''' </summary>
    Public Sub InsertColor(ByVal color As System.Drawing.Color)
        Dim nColor As Integer = ColorConvert(color)
        Dim Find_Color_Num As Integer = Me.IndexOf(nColor)
        If Find_Color_Num >= 0 Then Me.RemoveAt(Find_Color_Num)
        Me.Insert(0, nColor)
    End Sub

    Private Function ColorConvert(ByVal inColor As System.Drawing.Color) As Integer
        ' Red goes in the low byte, green next, blue third, and alpha is dropped: R=1, G=2, B=3
        ' gives 1 + 512 + 196608 = 197121.
        Return inColor.R + inColor.G * 256 + inColor.B * 65536
    End Function
    Private Function ColorConvert(ByVal inColor As Integer) As Integer
        Return ColorConvert(System.Drawing.Color.FromArgb(inColor))
    End Function

    ''' <summary>
    ''' Appends after any entries already present. An empty path or a missing file leaves the list
    ''' unchanged, and lines that do not parse as integers are skipped.
    ''' </summary>
    Public Sub LoadFile(ByVal filePath As String)
        If Not filePath.Length = 0 Then
            If My.Computer.FileSystem.FileExists(filePath) = False Then Exit Sub
            Using sr As New System.IO.StreamReader(filePath, System.Text.Encoding.UTF8)
                Do Until sr.EndOfStream
                    Dim buffer As String = sr.ReadLine
                    Dim Retint As Integer
                    If Integer.TryParse(buffer, Retint) Then
                        Me.Add(Retint)
                    End If
                Loop
            End Using
        End If
    End Sub
    Public Sub SaveFile(ByVal filePath As String)
        'パスからディレクトリを取得、存在しない場合は作成する
        Dim directory As String = System.IO.Path.GetDirectoryName(filePath)
        If directory.Length > 0 AndAlso Not My.Computer.FileSystem.DirectoryExists(directory) Then
            My.Computer.FileSystem.CreateDirectory(directory)
        End If

        Using sw As New System.IO.StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            Dim SaveCount As Integer = Math.Min(Me.Count, MaxCount)
            For Writecount As Integer = 0 To (SaveCount - 1)
                sw.WriteLine(Me.Item(Writecount).ToString)
            Next
        End Using
    End Sub

End Class
