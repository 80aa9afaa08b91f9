Imports MySql.Data.MySqlClient

''' <summary>
''' Cash withdrawal (cajamovimiento type 1) from the user in lbIDUsuario/lbIDUsuarioSucursal, in the
''' open shift, authorised by a coordinator; its ticket is printed by ClassVenta.ImprimirTicketRetiro
''' as the other withdrawals are. Callers fill the labels, user, tipoVenta and the amount.
''' </summary>
Public Class FormCajaRetiro
    Dim cnx As New ClassConexion()
    Private funciones As New ClassFunciones()
    Private ventas As New ClassVenta()
    Private huella As New ClassHuella()
    ''' <summary>Name of the user who hands over the cash.</summary>
    Public user As String
    ''' <summary>MOSTRADOR, NOTEBAJES, TELEFONO, TELSINVALIDAR or PEDIDOESPECIAL.</summary>
    Public tipoVenta As String
    ''' <summary>1 when the program itself asks for the withdrawal (after a sale or a driver's return).</summary>
    Public Regreso As Integer
    ''' <summary>True when the withdrawal was opened from the menu (FormSeleccionarUsuarioRetiro).</summary>
    Public desdeTS As Boolean

    Private Sub FormCajaRetiro_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        lbUsuario.Text = "ENTREGA: " & user
        lbTipo.Text = "TIPO: " & tipoVenta
        txtCantidadRetiro.Focus()
        txtCantidadRetiro.SelectAll()
    End Sub

    ''' <summary>
    ''' Sale type of the movement: 1 counter, 8 "no te bajes", 2 delivery, 9 advance payments of
    ''' special orders (the ids the withdrawal queries of ClassVenta use).
    ''' </summary>
    Public Function idTipoVenta() As Integer
        Select Case tipoVenta
            Case "NOTEBAJES"
                Return 8
            Case "TELEFONO", "TELSINVALIDAR"
                Return 2
            Case "PEDIDOESPECIAL"
                Return 9
            Case Else
                Return 1
        End Select
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim cantidad As Decimal
        Try
            If (IDCaja = 0 Or IDCajaSuc = 0 Or ID_TURNO = 0 Or ID_TURNOSUCURSAL = 0) Then
                ShowMessage.ShowMsg("SURGIÓ UN ERROR, CIERRE LA VENTANA " & vbCrLf & "HE INTENTELO DE NUEVO. POR FAVOR", ShowMsgImage.Alert)
                Return
            End If
            If Not Decimal.TryParse(Trim(txtCantidadRetiro.Text), cantidad) OrElse cantidad <= 0 Then
                ShowMessage.ShowMsg("INTRODUCE LA CANTIDAD DEL RETIRO.", ShowMsgImage.Alert)
                txtCantidadRetiro.Focus()
                Exit Sub
            End If
            ' A driver's delivery cash is checked against what the driver still owes.
            If tipoVenta = "TELEFONO" AndAlso Not ventas.AlertaRetiroRepartidor(cantidad, CStr(idTipoVenta()), Regreso) Then
                ShowMessage.ShowMsg("LA CANTIDAD ES MAYOR AL SALDO DEL REPARTIDOR.", ShowMsgImage.Alert)
                Exit Sub
            End If
            If ShowMessage.ShowMsg("RETIRO DE: $ " & Format(cantidad, "##,##0.00") & vbCrLf & "(" & ventas.CantidadALetras(cantidad) & ")" & vbCrLf &
                                   "ENTREGA: " & user & vbCrLf & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then Exit Sub

            If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                FormAutorizacionesSimples.opcion = "COORDINADOR"
                If FormAutorizacionesSimples.Visible = False Then FormAutorizacionesSimples.ShowDialog()
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then Exit Sub
                If Not huella.validarHuella(CStr(IDUsuarioSupervisor), CStr(IDUsuarioSupervisorSuc)) Then Exit Sub
            Else
                FormAutorizaciones.opcion = "COORDINADOR"
                If FormAutorizaciones.Visible = False Then FormAutorizaciones.ShowDialog()
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then Exit Sub
            End If

            If guardarRetiro(cantidad) > 0 Then
                ShowMessage.ShowMsg("SE REGISTRÓ EL RETIRO CORRECTAMENTE.", ShowMsgImage.Info)
                Me.Close()
            Else
                ShowMessage.ShowMsg("SURGIÓ UN ERROR AL GUARDAR EL RETIRO, INTÉNTELO DE NUEVO.", ShowMsgImage.Critical)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAceptar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the withdrawal, authorised by IDUsuarioSupervisor, and prints its ticket. Returns the
    ''' movement id, 0 on error.
    ''' </summary>
    Public Function guardarRetiro(ByVal cantidad As Decimal) As Integer
        Dim id As Integer = 0
        Try
            Dim cmd As New MySqlCommand("INSERT INTO cajamovimiento SET ID_TIPOMOVIMIENTOCAJA=1, CANTIDAD=@cantidad, FECHAALTA=now(), ID_USUARIO=@usuario, STATUS=1, " &
                                        " ID_USUARIOSUCURSAL=@usuariosuc, ID_SUCURSAL=@sucursal, ID_CAJA=@caja, ID_CAJASUCURSAL=@cajasuc, ID_AUTORIZA=@autoriza, " &
                                        " ID_AUTORIZASUCURSAL=@autorizasuc, ID_TIPOVENTA=@tipoventa, ID_CAJATURNO=@turno, ID_CAJATURNOSUCURSAL=@turnosuc;", cnx.conexion)
            cmd.Parameters.AddWithValue("@cantidad", cantidad)
            cmd.Parameters.AddWithValue("@usuario", Val(lbIDUsuario.Text))
            cmd.Parameters.AddWithValue("@usuariosuc", Val(lbIDUsuarioSucursal.Text))
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            cmd.Parameters.AddWithValue("@caja", IDCaja)
            cmd.Parameters.AddWithValue("@cajasuc", IDCajaSuc)
            cmd.Parameters.AddWithValue("@autoriza", IDUsuarioSupervisor)
            cmd.Parameters.AddWithValue("@autorizasuc", IDUsuarioSupervisorSuc)
            cmd.Parameters.AddWithValue("@tipoventa", idTipoVenta())
            cmd.Parameters.AddWithValue("@turno", ID_TURNO)
            cmd.Parameters.AddWithValue("@turnosuc", ID_TURNOSUCURSAL)
            cnx.Conecta()
            cmd.ExecuteNonQuery()
            id = CInt(cmd.LastInsertedId)
            cnx.Desconecta()
            ventas.ImprimirTicketRetiro(id, "")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "guardarRetiro")
        End Try
        Return id
    End Function

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub txtCantidadRetiro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidadRetiro.KeyPress
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtCantidadRetiro.Text), e, True)
    End Sub

    Private Sub FormCajaRetiro_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FormCajaRetiro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        txtCantidadRetiro.Text = ""
        Regreso = 0
        desdeTS = False
    End Sub
End Class
