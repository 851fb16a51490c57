''' <summary>
''' Shows a label whose font size the Up and Down keys change in steps of two, and unchecks the main
''' form's menu item for this window when it closes.
''' </summary>
Public Class remaining
    Dim sizetext As Integer = 100

    Private Sub remaining_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub remaining_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Up Then
            sizetext += 2
            Label1.Font = New System.Drawing.Font(Label1.Font.FontFamily, sizetext, Label1.Font.Style, Label1.Font.Unit)
        ElseIf e.KeyCode = Keys.Down AndAlso sizetext > 2 Then
            sizetext -= 2
            Label1.Font = New System.Drawing.Font(Label1.Font.FontFamily, sizetext, Label1.Font.Style, Label1.Font.Unit)
        End If
    End Sub

    Private Sub remaining_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Main.RemainingScreenToolStripMenuItem.Checked = False
    End Sub
End Class
