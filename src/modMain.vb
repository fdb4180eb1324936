''' <summary>
''' Holds the application-wide CApp instance in the public field App.
''' </summary>
Module modMain
    Public App As CApp = New CApp()
End Module
