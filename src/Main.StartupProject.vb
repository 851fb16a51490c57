' Waits one second, then reopens the project last recorded in settings.
Partial Public Class Main

    Private Delegate Sub LoadStartupProject()

    Private Async Sub LoadStartupProject_Main()
        Await Task.Delay(1000)
        openfile(My.Settings.lastopenedproject)
    End Sub
End Class
