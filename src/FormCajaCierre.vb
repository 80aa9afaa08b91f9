Imports MySql.Data.MySqlClient

''' <summary>
''' Menu "Retiro de Puntero de Caja": withdraws the shift's float (cajaturno.punteroinicial, and the
''' "no te bajes" float when there is one) as cajamovimiento type 7, authorised by a coordinator,
''' prints its ticket and marks cajaturno.retiropuntero = 1, which the last withdrawal and the
''' shift cut then require.
''' </summary>
Public Class FormCajaCierre
    Dim cnx As New ClassConexion()
    Private ventas As New ClassVenta()
    Private huella As New ClassHuella()
    ''' <summary>
    ''' puntero and punteroNTB are filled by leerPuntero; Shown uses them for the labels and the
    ''' prompt, and retirarPuntero reads them again right before writing, so the saved amounts are
    ''' the ones in the database at that moment.
    ''' </summary>
    Dim puntero As Decimal
    Dim punteroNTB As Decimal

    Private Sub FormCajaCierre_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            leerPuntero()
            lbUsuario.Text = "CAJERO: " & Nombre
            lbPuntero.Text = "PUNTERO: $ " & Format(puntero, "##,##0.00")
            lbPunteroNTB.Text = "PUNTERO NO TE BAJES: $ " & Format(punteroNTB, "##,##0.00")
            ' The "no te bajes" label appears only when that float is above 0, the same test
            ' retirarPuntero uses to decide whether to write its second movement.
            lbPunteroNTB.Visible = punteroNTB > 0
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormCajaCierre_Shown")
        End Try
    End Sub

    ''' <summary>Reads the floats the open shift started with.</summary>
    Private Sub leerPuntero()
        Dim dt As New DataTable
        ' status = 1 limits the read to the open shift, and ifnull turns missing floats into 0, so
        ' the CDec calls below never receive DBNull.
        Dim cmd As New MySqlCommand("SELECT ifnull(punteroinicial,0), ifnull(punteroinicialntb,0) FROM cajaturno WHERE id_cajaturno = @turno AND id_sucursal = @turnosuc AND status = 1;", cnx.conexion)
        cmd.Parameters.AddWithValue("@turno", ID_TURNO)
        cmd.Parameters.AddWithValue("@turnosuc", ID_TURNOSUCURSAL)
        Dim da As New MySqlDataAdapter(cmd)
        da.Fill(dt)
        cnx.Desconecta()
        ' Both values are reset first, so when no open shift matches, both floats are 0 and do not
        ' keep a previous read.
        puntero = 0
        punteroNTB = 0
        If dt.Rows.Count > 0 Then
            puntero = CDec(dt.Rows(0)(0))
            punteroNTB = CDec(dt.Rows(0)(1))
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            ' Any missing cash-box or shift id stops here, before the prompt, the authorisation or
            ' any write.
            If (IDCaja = 0 Or IDCajaSuc = 0 Or ID_TURNO = 0 Or ID_TURNOSUCURSAL = 0) Then
                ShowMessage.ShowMsg("SURGIÓ UN ERROR, CIERRE LA VENTANA " & vbCrLf & "HE INTENTELO DE NUEVO. POR FAVOR", ShowMsgImage.Alert)
                Return
            End If
            ' The prompt shows only puntero, but retirarPuntero also withdraws the "no te bajes"
            ' float when it is above 0.
            If ShowMessage.ShowMsg("SE RETIRARÁ EL PUNTERO DE CAJA DE $ " & Format(puntero, "##,##0.00") & vbCrLf & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then Exit Sub

            ' When the LECTOR_HUELLA audit setting is 1, the coordinator is chosen in
            ' FormAutorizacionesSimples and must also pass a fingerprint check. Otherwise
            ' FormAutorizaciones is used alone. Either way, IDUsuarioSupervisor and
            ' IDUsuarioSupervisorSuc become the authoriser that guardarMovimiento stores.
            If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                FormAutorizacionesSimples.opcion = "COORDINADOR"
                If FormAutorizacionesSimples.Visible = False Then FormAutorizacionesSimples.ShowDialog()
                ' Both supervisor ids at 0 means no coordinator authorised, so nothing is written.
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then Exit Sub
                If Not huella.validarHuella(CStr(IDUsuarioSupervisor), CStr(IDUsuarioSupervisorSuc)) Then Exit Sub
            Else
                FormAutorizaciones.opcion = "COORDINADOR"
                If FormAutorizaciones.Visible = False Then FormAutorizaciones.ShowDialog()
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then Exit Sub
            End If

            ' On failure the form stays open, so the user can retry.
            If retirarPuntero() Then
                ShowMessage.ShowMsg("SE REGISTRÓ EL RETIRO DEL PUNTERO CORRECTAMENTE.", ShowMsgImage.Info)
                Me.Close()
            Else
                ShowMessage.ShowMsg("SURGIÓ UN ERROR AL GUARDAR EL RETIRO, INTÉNTELO DE NUEVO.", ShowMsgImage.Critical)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAceptar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the float withdrawal(s) of the open shift, authorised by IDUsuarioSupervisor, prints
    ''' their tickets and marks the shift. Returns False on error.
    ''' </summary>
    Public Function retirarPuntero() As Boolean
        Try
            leerPuntero()
            Dim ids As New List(Of Integer)
            ' The counter float is stored with sale type 1 and the "no te bajes" float with type
            ' 8. For example, floats of 500 and 200 give two type-7 rows (500 with type 1, 200
            ' with type 8) and two tickets.
            ids.Add(guardarMovimiento(puntero, 1))
            If punteroNTB > 0 Then ids.Add(guardarMovimiento(punteroNTB, 8))

            ' The inserts and this update are separate commands with no transaction. An exception
            ' after an insert leaves the rows already written, and the function returns False.
            Dim cmd As New MySqlCommand("UPDATE cajaturno SET retiropuntero = 1, actualizacion = now(), id_sucursalactualiza = @sucursal WHERE id_cajaturno = @turno AND id_sucursal = @turnosuc AND status = 1;", cnx.conexion)
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            cmd.Parameters.AddWithValue("@turno", ID_TURNO)
            cmd.Parameters.AddWithValue("@turnosuc", ID_TURNOSUCURSAL)
            cnx.Conecta()
            cmd.ExecuteNonQuery()
            cnx.Desconecta()

            ' Tickets print only after every write has finished. An exception while printing still
            ' returns False, even though the rows and the shift mark are already saved.
            For Each id As Integer In ids
                ventas.ImprimirTicketRetiro(id, "")
            Next
            Return True
        Catch ex As Exception
            ' Closes a connection left open when ExecuteNonQuery throws between Conecta and
            ' Desconecta.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "retirarPuntero")
            Return False
        End Try
    End Function

    Private Function guardarMovimiento(ByVal cantidad As Decimal, ByVal tipoVenta As Integer) As Integer
        ' ID_USUARIO is the logged-in user (IDUsuario). The result is the command's
        ' LastInsertedId, the auto-increment id of this insert, which is read after disconnecting.
        Dim cmd As New MySqlCommand("INSERT INTO cajamovimiento SET ID_TIPOMOVIMIENTOCAJA=7, CANTIDAD=@cantidad, FECHAALTA=now(), ID_USUARIO=@usuario, STATUS=1, " &
                                    " ID_USUARIOSUCURSAL=@usuariosuc, ID_SUCURSAL=@sucursal, ID_CAJA=@caja, ID_CAJASUCURSAL=@cajasuc, ID_AUTORIZA=@autoriza, " &
                                    " ID_AUTORIZASUCURSAL=@autorizasuc, ID_TIPOVENTA=@tipoventa, ID_CAJATURNO=@turno, ID_CAJATURNOSUCURSAL=@turnosuc;", cnx.conexion)
        cmd.Parameters.AddWithValue("@cantidad", cantidad)
        cmd.Parameters.AddWithValue("@usuario", IDUsuario)
        cmd.Parameters.AddWithValue("@usuariosuc", IDUsuarioSuc)
        cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
        cmd.Parameters.AddWithValue("@caja", IDCaja)
        cmd.Parameters.AddWithValue("@cajasuc", IDCajaSuc)
        cmd.Parameters.AddWithValue("@autoriza", IDUsuarioSupervisor)
        cmd.Parameters.AddWithValue("@autorizasuc", IDUsuarioSupervisorSuc)
        cmd.Parameters.AddWithValue("@tipoventa", tipoVenta)
        cmd.Parameters.AddWithValue("@turno", ID_TURNO)
        cmd.Parameters.AddWithValue("@turnosuc", ID_TURNOSUCURSAL)
        cnx.Conecta()
        cmd.ExecuteNonQuery()
        cnx.Desconecta()
        Return CInt(cmd.LastInsertedId)
    End Function

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub FormCajaCierre_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without writing anything.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
