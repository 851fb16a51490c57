''' <summary>
''' Shows the window title and version number from the settings in its label when the window loads.
''' </summary>
Public Class about
    Private Sub about_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = My.Settings.mainwindowtitle & vbCrLf & "Version " & My.Settings.version
    End Sub
End Class
