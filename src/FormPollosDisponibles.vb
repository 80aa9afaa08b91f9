Imports MySql.Data.MySqlClient
''' <summary>
''' Opened by FormPrincipal's tiempoSolicitaPollo timer in branches without a kitchen screen: the
''' cashier reports how many roasted chickens are available. The answer is stored as today's
''' articulopronosticos row, which the Horneados panel and FormSupervisorHorneados list.
''' </summary>
Public Class FormPollosDisponibles
    Dim cnx As New ClassConexion
    ' The roasted chicken article, whose branch production is reset with resetearProduccionSucursal(61).
    Private Const ID_POLLO As Integer = 61

    Private Sub FormPollosDisponibles_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtDisponible.Text = ""
        txtDisponible.Focus()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim disponible As Decimal
        If Not Decimal.TryParse(Trim(txtDisponible.Text), disponible) OrElse disponible < 0 Then
            ShowMessage.ShowMsg("ESCRIBA LA CANTIDAD DE POLLOS DISPONIBLES.", ShowMsgImage.Alert)
            txtDisponible.Focus()
            Exit Sub
        End If
        Try
            Dim cmd As MySqlCommand = cnx.creadorSentencia("INSERT INTO articulopronosticos (id_articulopronosticos, id_sucursal, id_articulo, disponible, fechaalta, status) " &
                                                            "SELECT IFNULL(MAX(id_articulopronosticos), 0) + 1, ?suc, ?art, ?disp, NOW(), 1 FROM articulopronosticos;")
            cmd.Parameters.AddWithValue("?suc", IDSucursal)
            cmd.Parameters.AddWithValue("?art", ID_POLLO)
            cmd.Parameters.AddWithValue("?disp", disponible)
            cnx.Conecta()
            cmd.ExecuteNonQuery()
            cnx.Desconecta()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnAceptar_Click")
        End Try
        Me.Close()
    End Sub

    Private Sub txtDisponible_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDisponible.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub
End Class
