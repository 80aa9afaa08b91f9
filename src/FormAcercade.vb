''' <summary>
''' Shows the program's name and the version it runs (Version_System, the one the login compares
''' with the actualizacion table).
''' </summary>
Public Class FormAcercade
    Private Sub FormAcercade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersion.Text = "Versión " & Version_System
    End Sub
End Class
