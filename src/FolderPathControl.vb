' Holds a folder path and displays it in txtFolderPath after passing it through Common.GetRelPath.
' The browse button opens a folder dialog at the current path, or at the application folder when
' no path is set. A confirmed choice is written back through FolderPath so the display stays in
' step.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class FolderPathControl

    ''' <summary>
    ''' An empty string means no folder has been chosen yet.
    ''' </summary>
    Private mFolderPath As String = ""

    Public Property FolderPath() As String
        Get
            Return mFolderPath
        End Get
        Set(ByVal value As String)
            mFolderPath = value
            txtFolderPath.Text = Common.GetRelPath(mFolderPath)
        End Set
    End Property

    ''' <summary>
    ''' Used as the caption text of the folder dialog.
    ''' </summary>
    Private mDescription As String = "フォルダの選択"

    Public Property Description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal value As String)
            mDescription = value
        End Set
    End Property

    Public Function GetFolderPath() As String
        ' With no folder chosen, this returns the application's own directory instead.
        If mFolderPath.Length > 0 Then
            Return mFolderPath
        Else
            Return My.Application.Info.DirectoryPath
        End If
    End Function

    Private Sub btnFolderPath_Click( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnFolderPath.Click
        Dim strFolderPath As String = GetFolderPath()
        Using fb As New FolderBrowserDialog
            With fb
                .RootFolder = Environment.SpecialFolder.Desktop
                .Description = mDescription
                .ShowNewFolderButton = False
                .SelectedPath = strFolderPath
                If .ShowDialog(Me) = DialogResult.OK Then
                    ' Assigns through the property so the text box is updated as well.
                    FolderPath = .SelectedPath
                End If
            End With
        End Using
    End Sub

End Class
