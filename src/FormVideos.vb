Imports MySql.Data.MySqlClient
''' <summary>
''' Lists the active rows of videotutoriales; Ver or a double-click opens the chosen one. As in
''' FormGuiaUsuario, ruta is relative to the program's folder and starts with a separator.
''' </summary>
Public Class FormVideos
    Dim cnx As New ClassConexion

    Private Sub FormVideos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DataGridVideos.DataSource = cnx.DataTable("SELECT nombre AS NOMBRE, ruta AS RUTA FROM videotutoriales WHERE status = 1 ORDER BY nombre;")
            DataGridVideos.Columns("RUTA").Visible = False
            DataGridVideos.Columns("NOMBRE").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "FormVideos_Load")
        End Try
    End Sub

    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click
        If DataGridVideos.CurrentRow Is Nothing Then Exit Sub
        Try
            Dim archivo As String = Application.StartupPath + CStr(DataGridVideos.CurrentRow.Cells("RUTA").Value)
            If Type.GetType("Mono.Runtime") Is Nothing Then
                Process.Start(archivo)
            Else
                ' Mono 6.8 finds xdg-open for a file that is not a program but returns before it starts it,
                ' so the file is handed to xdg-open here as Mono would: a failure is an error.
                Dim abrir As Process = Process.Start("xdg-open", """" & archivo & """")
                abrir.WaitForExit()
                If abrir.ExitCode <> 0 Then Throw New ComponentModel.Win32Exception(abrir.ExitCode)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnVer_Click")
            ShowMessage.ShowMsg("NO SE PUDO ABRIR EL VIDEO.", ShowMsgImage.Alert)
        End Try
    End Sub

    Private Sub DataGridVideos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridVideos.CellDoubleClick
        If e.RowIndex >= 0 Then btnVer.PerformClick()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
