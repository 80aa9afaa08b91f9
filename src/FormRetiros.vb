Imports MySql.Data.MySqlClient

''' <summary>
''' Menu "Consulta de Retiros": today's withdrawals, expenses and float withdrawals of this till
''' (cajamovimiento types 1, 5 and 7), with their total.
''' </summary>
Public Class FormRetiros
    Dim cnx As New ClassConexion()

    Private Sub FormRetiros_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            gridRetiros.DataSource = consultarRetiros()
            ' The movement type id stays in the bound table but is hidden from the user.
            gridRetiros.Columns("id_tipomovimientocaja").Visible = False
            Dim total As Decimal = 0
            ' The total is summed from the bound grid rows, so it matches what is listed; for
            ' amounts 200 and 150.5 it shows "TOTAL: $ 350.50".
            For Each row As DataGridViewRow In gridRetiros.Rows
                total += CDec(row.Cells("cantidad").Value)
            Next
            ' An empty list shows "TOTAL: $ 0.00".
            lbTotal.Text = "TOTAL: $ " & Format(total, "##,##0.00")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormRetiros_Shown")
        End Try
    End Sub

    ''' <summary>Today's active movements of types 1, 5 and 7 of the current till.</summary>
    Public Function consultarRetiros() As DataTable
        Dim dt As New DataTable
        ' curdate() is the database server's date. The user is matched on both id and branch; the
        ' LEFT JOIN keeps movements with no matching user, and for those concat returns NULL, so
        ' entrega is empty.
        Dim cmd As New MySqlCommand("SELECT cm.id_movimientocaja AS folio, DATE_FORMAT(cm.fechaalta, '%H:%i') AS hora, tm.descripcion AS movimiento, tv.tipo AS tipoventa, " &
                                    " cm.cantidad, concat(u.nombre,' ',ifnull(u.apellido,'')) AS entrega, cm.id_tipomovimientocaja FROM cajamovimiento cm " &
                                    " INNER JOIN tipomovimientocaja tm ON (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja) " &
                                    " INNER JOIN tipoventa tv ON (tv.id_tipoventa = cm.id_tipoventa) " &
                                    " LEFT JOIN usuario u ON (u.id_usuario = cm.id_usuario AND u.id_sucursal = cm.id_usuariosucursal) " &
                                    " WHERE cm.id_sucursal = @sucursal AND cm.id_caja = @caja AND cm.id_cajasucursal = @cajasuc AND cm.status = 1 " &
                                    " AND cm.id_tipomovimientocaja IN (1,5,7) AND date(cm.fechaalta) = curdate() ORDER BY cm.id_movimientocaja;", cnx.conexion)
        ' The till is identified by branch, till id and the till's own branch together.
        cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
        cmd.Parameters.AddWithValue("@caja", IDCaja)
        cmd.Parameters.AddWithValue("@cajasuc", IDCajaSuc)
        Dim da As New MySqlDataAdapter(cmd)
        da.Fill(dt)
        ' The connection is closed after the fill; an error in Fill propagates to
        ' FormRetiros_Shown, which logs it.
        cnx.Desconecta()
        Return dt
    End Function

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FormRetiros_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
