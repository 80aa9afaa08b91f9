Imports MySql.Data.MySqlClient

''' <summary>
''' Menu "Gasto de Sucursal" and the shift cut's "Agregar": pays a branch expense from the till, as
''' FormPagoxEvento does, as a cajamovimiento type 5 of the open shift plus its gastosucursal row
''' (which FormCorteParcial.consultaGastos lists), and prints the expense ticket.
''' </summary>
Public Class FormGastos
    Dim cnx As New ClassConexion()
    Private funciones As New ClassFunciones()
    Private venta As New ClassVenta()

    Private Sub FormGastos_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        limpiar()
    End Sub

    Private Sub limpiar()
        txtCantidad.Text = ""
        txtDescripcion.Text = ""
        txtCantidad.Focus()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim cantidad As Decimal
        ' Only text that parses as a decimal greater than zero passes, so "0.00" or an empty box
        ' is refused. Pasted text skips the KeyPress filters, so this check still matters.
        If Not Decimal.TryParse(Trim(txtCantidad.Text), cantidad) OrElse cantidad <= 0 Then
            txtCantidad.Focus()
            ShowMessage.ShowMsg("ESCRIBE LA CANTIDAD DEL GASTO, POR FAVOR.", ShowMsgImage.Alert)
            Exit Sub
        End If
        If Trim(txtDescripcion.Text).Length = 0 Then
            txtDescripcion.Focus()
            ShowMessage.ShowMsg("ESCRIBE EL CONCEPTO DEL GASTO, POR FAVOR.", ShowMsgImage.Alert)
            Exit Sub
        End If
        ' The concept is trimmed, upper-cased and passed through quitarSaltosLinea with a space
        ' before saving. A result above 0 is the new movement id; 0 means guardar caught an error.
        If guardar(cantidad, funciones.quitarSaltosLinea(Trim(txtDescripcion.Text).ToUpper, " ")) > 0 Then
            ShowMessage.ShowMsg("GASTO GUARDADO CON ÉXITO", ShowMsgImage.Info)
            Me.Close()
        Else
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL INTENTAR GUARDAR EL GASTO, " & vbCrLf & "INTÉNTELO DE NUEVO PORFAVOR.", ShowMsgImage.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Writes the till movement and the expense row and prints the ticket. Returns the movement id,
    ''' 0 on error.
    ''' </summary>
    Public Function guardar(ByVal cantidad As Decimal, ByVal descripcion As String) As Integer
        ' Stays 0 until the first insert has run, so any failure before that point still returns
        ' 0.
        Dim idmovimiento As Integer = 0
        Try
            ' The cashier is both the registering user and the authorizer. ID_CAJATURNO and
            ' ID_CAJATURNOSUCURSAL come from the globals of the open shift, which ties the expense
            ' to that shift's cut.
            Dim cmd As New MySqlCommand("INSERT INTO cajamovimiento SET ID_TIPOMOVIMIENTOCAJA=5, CANTIDAD=@cantidad, FECHAALTA=now(), ID_USUARIO=@usuario, STATUS=1, " &
                                        " ID_USUARIOSUCURSAL=@usuariosuc, ID_SUCURSAL=@sucursal, ID_CAJA=@caja, ID_CAJASUCURSAL=@cajasuc, ID_AUTORIZA=@usuario, " &
                                        " ID_AUTORIZASUCURSAL=@usuariosuc, ID_TIPOVENTA=1, ID_CAJATURNO=@turno, ID_CAJATURNOSUCURSAL=@turnosuc;", cnx.conexion)
            cmd.Parameters.AddWithValue("@cantidad", cantidad)
            cmd.Parameters.AddWithValue("@usuario", IDUsuario)
            cmd.Parameters.AddWithValue("@usuariosuc", IDUsuarioSuc)
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            cmd.Parameters.AddWithValue("@caja", IDCaja)
            cmd.Parameters.AddWithValue("@cajasuc", IDCajaSuc)
            cmd.Parameters.AddWithValue("@turno", ID_TURNO)
            cmd.Parameters.AddWithValue("@turnosuc", ID_TURNOSUCURSAL)
            ' The connection stays open across both inserts, and the second insert needs the id
            ' produced by the first.
            cnx.Conecta()
            cmd.ExecuteNonQuery()
            ' The id of the new cajamovimiento row becomes the gastosucursal link, the ticket key
            ' and the return value.
            idmovimiento = CInt(cmd.LastInsertedId)

            ' The same command is reused, so @cantidad, @sucursal, @caja and @cajasuc keep their
            ' values from the first insert. Only @observacion and @movimiento are added. @sucursal
            ' fills id_sucursalalta, id_sucursal and id_movimientocajasucursal.
            cmd.CommandText = "INSERT INTO gastosucursal SET id_sucursalalta=@sucursal, id_caja=@caja, id_cajasucursal=@cajasuc, id_sucursal=@sucursal, id_gasto=0, " &
                              " gasto=@cantidad, observacion=@observacion, fechaalta=now(), status=1, id_movimientocaja=@movimiento, id_movimientocajasucursal=@sucursal;"
            cmd.Parameters.AddWithValue("@observacion", descripcion)
            cmd.Parameters.AddWithValue("@movimiento", idmovimiento)
            cmd.ExecuteNonQuery()
            cnx.Desconecta()

            ' Printing runs only after both rows are written and the connection is closed.
            venta.ImprimirTicketRetiroGasto(idmovimiento)
        Catch ex As Exception
            ' Closes the connection left open when either insert throws. The 0 returned makes
            ' btnGuardar show the error message.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "guardar()")
            Return 0
        End Try
        Return idmovimiento
    End Function

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' Every keystroke passes through both filters of funciones. SoloUnPunto reads the box's
        ' current text to judge a second decimal point.
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtCantidad.Text), e, True)
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub FormGastos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
