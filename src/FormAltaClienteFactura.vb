' Keeps a client's invoicing data in the clientefactura table and copies the same data into the
' empresa table. Leaving the txtID box looks up a sale of today with that folio and fills the
' client, total and email boxes. The toolbar buttons then check whether clientefactura has a row
' for that txtID and add it, update it, or switch its status, logging each change through
' cnx.Bitacora. Adding and saving also insert or update an empresa row, depending on whether the
' RFC search left a numeric company id in lbIDEmpresa. The activo flag, set by DatosFacturaCliente
' and read by the delete button, is state the handlers share, and after a completed action
' Finalizar rebuilds the helpers and clears the folio boxes.
Imports MySql.Data.MySqlClient
Public Class FormAltaClienteFactura
    ''' <summary>
    ''' Created again on every Load, including each time Finalizar runs it, so no connection object
    ''' lasts past one completed action.
    ''' </summary>
    Private cnx As ClassConexion
    Private funciones As ClassFunciones
    Dim insertar As Boolean
    Dim nuevo As Boolean
    ''' <summary>
    ''' True when the loaded clientefactura row has STATUS 1. It starts False, so before
    ''' DatosFacturaCliente has run, the delete button always offers to activate.
    ''' </summary>
    Dim activo As Boolean
    ''' <summary>
    ''' Finalizar also calls this handler, so it must stay safe to run more than once on a form that
    ''' is already open.
    ''' </summary>
    Private Sub FormClienteFactura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cnx = New ClassConexion
        funciones = New ClassFunciones
        limpiar()
    End Sub

    ''' <summary>
    ''' Filled only by Configura. Nothing else in this form reads it.
    ''' </summary>
    Dim TablaParaBuscar As DataTable = Nothing
    ''' <summary>
    ''' Only dt is kept. iCol and iText are accepted but not stored.
    ''' </summary>
    Public Sub Configura(dt As DataTable, ByVal iCol As Integer, ByVal iText As Integer)
        Me.TablaParaBuscar = dt
    End Sub

    ''' <summary>
    ''' Returns False only when the clientefactura insert raises a MySqlException. AccionEmpresa
    ''' catches its own errors and returns a flag that is ignored here, so a failed empresa write
    ''' still yields True.
    ''' </summary>
    Private Function AltaFacturaCliente() As Boolean
        Try
            ' id_clientefactura has no auto-increment: the new row takes the largest id plus one.
            EjecutarFactura("INSERT INTO clientefactura (id_clientefactura, id_cliente, rfc, razonsocial, calle, numeroext, numeroint, colonia, cp, ciudad, estado, status) " &
                            "SELECT IFNULL(MAX(id_clientefactura), 0) + 1, ?txtID, ?txtRFC, ?txtRazon, ?txtCalle, ?txtNumExt, ?txtNumInt, ?txtColonia, ?txtCP, ?txtCiudad, ?txtEstado, 1 FROM clientefactura;")
            ' Logged only after the insert has run, so a failed insert leaves no INSERT entry in
            ' the log.
            cnx.Bitacora(txtID.Text, "CLIENTEFACTURA", "INSERT")
            ' The data also go to the company found by RFC, or to a new one, so the RFC search finds them.
            AccionEmpresa(Not IsNumeric(lbIDEmpresa.Text))
        Catch exc As MySqlException
            ' The error is logged with the form name and method before the user sees the alert,
            ' and the method then returns False.
            cnx.Log(exc.Message, Me.Name, "AltaFacturaCliente()")
            ShowMsg("NO SE GUARDO CORRECTAMENTE LOS " & vbNewLine & "DATOS DE FACTURACION DEL CLIENTE.", ShowMsgImage.Alert)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns True when the UPDATE raises no MySqlException, even if no row matched. TSGuardar
    ''' checks that the row exists before it calls this method.
    ''' </summary>
    Private Function ModificarFacturaCliente() As Boolean
        Try
            ' The row is chosen by id_cliente and not by id_clientefactura, so every invoicing row
            ' of that client is rewritten. Status is left unchanged.
            EjecutarFactura("UPDATE clientefactura SET rfc = ?txtRFC, razonsocial = ?txtRazon, calle = ?txtCalle, numeroext = ?txtNumExt, numeroint = ?txtNumInt, " &
                            "colonia = ?txtColonia, cp = ?txtCP, ciudad = ?txtCiudad, estado = ?txtEstado, actualizacion = NOW() WHERE id_cliente = ?txtID;")
            ' An empty lbIDEmpresa is not numeric, so a new empresa row is inserted. A value such
            ' as "12" is numeric, so the chosen company is updated instead.
            AccionEmpresa(Not IsNumeric(lbIDEmpresa.Text))
            ' Unlike in AltaFacturaCliente, the empresa write runs before this log entry.
            cnx.Bitacora(txtID.Text, "CLIENTEFACTURA", "UPDATE")
        Catch exc As MySqlException
            cnx.Log(exc.Message, Me.Name, "ModificarFacturaCliente()")
            ShowMsg("NO SE MODIFICARON LOS DATOS DE FACTURACION DEL CLIENTE.", ShowMsgImage.Alert)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Runs sql with the folio and the invoicing boxes, trimmed, as parameters named ?box.
    ''' </summary>
    Private Sub EjecutarFactura(ByVal sql As String)
        Dim cmd As MySqlCommand = cnx.creadorSentencia(sql)
        ' Each parameter takes its name from the box's Name, for example txtRFC gives ?txtRFC.
        ' Every placeholder in the SQL must match a box listed here, or the command has an unbound
        ' parameter.
        For Each t As TextBox In {txtID, txtRFC, txtRazon, txtCalle, txtNumExt, txtNumInt, txtColonia, txtCP, txtCiudad, txtEstado}
            cmd.Parameters.AddWithValue("?" & t.Name, Trim(t.Text))
        Next
        ' The connection is opened just before the command runs and closed right after it.
        cnx.Conecta()
        cmd.ExecuteNonQuery()
        cnx.Desconecta()
    End Sub
    ''' <summary>
    ''' A soft delete: the rows of this client are kept with STATUS 0 and a new ACTUALIZACION time,
    ''' so ActivaFacturaCliente can restore them.
    ''' </summary>
    Private Function BajaFacturaCliente() As Boolean
        Try
            ' txtID.Text is escaped and put inside quotes, so a non-numeric ID only matches no
            ' rows.
            cnx.manipuladorDatos("UPDATE CLIENTEFACTURA SET  STATUS= '0',  ACTUALIZACION = NOW()  where ID_CLIENTE= '" & MySqlHelper.EscapeString(txtID.Text) & "';", False)
            cnx.Bitacora(txtID.Text, "CLIENTEFACTURA", "UPDATE")
        Catch exc As MySqlException
            cnx.Log(exc.Message, Me.Name, "BajaFacturaCliente()")
            ShowMsg("NO SE DIO DE BAJA LOS DATOS DE FACTURACION DEL CLIENTE.", ShowMsgImage.Alert)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Mirror of BajaFacturaCliente that sets STATUS back to 1. On failure it only logs and shows
    ''' the user no message.
    ''' </summary>
    Private Function ActivaFacturaCliente() As Boolean
        Try
            cnx.manipuladorDatos("UPDATE CLIENTEFACTURA SET STATUS= '1',  ACTUALIZACION = NOW()  where ID_CLIENTE= '" & MySqlHelper.EscapeString(txtID.Text) & "';", False)
            cnx.Bitacora(txtID.Text, "CLIENTEFACTURA", "UPDATE")
        Catch exc As MySqlException
            cnx.Log(exc.Message, Me.Name, "ActivaFacturaCliente()")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Resets the form through the Load handler: new cnx and funciones objects, then limpiar.
    ''' </summary>
    Private Sub Finalizar(sender As Object, e As EventArgs)
        FormClienteFactura_Load(sender, e)
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ' Runs on GroupBox2 with False, as btnLimpiaEmpresa does on GroupBox1. The save handlers
        ' pass the whole form and True.
        funciones.RecorrerControles(GroupBox2, False)
        txtID.Focus()
    End Sub

    Private Sub TSInsertar_Click(sender As Object, e As EventArgs) Handles TSInsertar.Click
        ' validar is not declared in this form. It is read right after this call, and a True value
        ' stops the save and is set back to False.
        funciones.RecorrerControles(Me, True)
        Dim existe As Boolean
        Dim resulMsg As MsgBoxResult
        Dim status As Boolean
        If validar Then
            validar = False
            Exit Sub
        Else
            ' The check uses ID_CLIENTE, the same key the update and status queries use, so one
            ' client can have only one invoicing row inserted from here.
            existe = cnx.devolverRegistro(Name, "select * from clientefactura where ID_CLIENTE = '" & MySqlHelper.EscapeString(txtID.Text) & "'")
            If existe Then
                resulMsg = ShowMsg("ESTE REGISTRO YA EXISTE", "", ShowMsgButtons.OkOnly)
            Else
                resulMsg = ShowMsg("¿DESEA GUARDAR EL REGISTRO?", "", ShowMsgButtons.YesNo)
                If resulMsg = vbYes Then
                    status = AltaFacturaCliente()
                End If
            End If
            ' status starts False, so the form resets only after the user answered Yes and the
            ' insert returned True.
            If status Then Finalizar(sender, e)
        End If
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        funciones.RecorrerControles(Me, True)
        Dim existe As Boolean
        Dim resulMsg As MsgBoxResult
        Dim status As Boolean
        ' The same validar gate as TSInsertar. A True value ends this click without touching the
        ' database.
        If validar Then
            validar = False
            Exit Sub
        Else
            ' With an empty txtID nothing is queried and status stays False, so the click does
            ' nothing.
            If Not txtID.Text = "" Then
                existe = cnx.devolverRegistro(Name, "select * from clientefactura where ID_CLIENTE = '" & MySqlHelper.EscapeString(txtID.Text) & "'")
                If existe Then
                    resulMsg = ShowMsg("¿Esta seguro de Actualizar este registro?", "", ShowMsgButtons.YesNo)
                    If resulMsg = vbYes Then
                        status = ModificarFacturaCliente()
                    End If
                Else
                    ShowMsg("LOS DATOS DE FACTURACIÓN DE SUCURSAL QUE DESEA ACTUALIZAR NO EXISTEN.", ShowMsgImage.Alert)
                    status = False
                End If
            End If
            If status Then Finalizar(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Has no validar gate and no empty-ID check. An ID with no row simply does nothing.
    ''' </summary>
    Private Sub TSEliminar_Click(sender As Object, e As EventArgs) Handles TSEliminar.Click
        Dim existe As Boolean
        Dim resulMsg As MsgBoxResult
        Dim status As Boolean
        existe = cnx.devolverRegistro(Name, "select * from clientefactura where ID_CLIENTE = '" & MySqlHelper.EscapeString(txtID.Text) & "'")
        If existe Then
            ' Uses activo as it was left by the last DatosFacturaCliente call, not the current
            ' STATUS in the database.
            If activo Then
                resulMsg = ShowMsg("¿ESTA SEGURO DE DESACTIVAR ESTE REGISTRO?", "", ShowMsgButtons.YesNo)
                If resulMsg = vbYes Then
                    status = BajaFacturaCliente()
                    ' Finalizar runs after any Yes answer, whatever Baja returned.
                    Finalizar(sender, e)
                End If
            Else
                resulMsg = ShowMsg("¿ESTA SEGURO DE ACTIVAR ESTE REGISTRO?", "", ShowMsgButtons.YesNo)
                If resulMsg = vbYes Then
                    status = ActivaFacturaCliente()
                    Finalizar(sender, e)
                End If
            End If
        End If
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After the search fills txtID and txtTotal, DatosFacturaCliente reloads the invoicing boxes
    ''' for the chosen client.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs)
        ClassBusquedas.MuestraInventario(cnx.DataTable("select ID_CLIENTE, NOMBRE, APELLIDO, TELEFONO, CALLE, NUMERO, ID_COLONIA, STATUS from CLIENTE"), txtID, txtTotal, 0, 1, Me, 5)
        DatosFacturaCliente()
    End Sub
    ''' <summary>
    ''' Loads only the first matching row into the boxes. When no row is found, the boxes and the
    ''' activo flag keep their previous values.
    ''' </summary>
    Public Sub DatosFacturaCliente()
        Try
            Dim dr As MySqlDataReader
            ' Column positions: 0 ID_CLIENTEFACTURA, 1 RFC, 2 RAZONSOCIAL, 3 CALLE, 4 NUMEROINT, 5
            ' NUMEROEXT, 6 COLONIA, 7 CP, 8 CIUDAD, 9 ESTADO, 10 ID_CLIENTE, 11 NOMBRE, 12 STATUS.
            ' The GetValue indexes below rely on this order.
            dr = cnx.consulta("select " & _
                                    "CF.ID_CLIENTEFACTURA, " & _
                                    "CF.RFC, " & _
                                    "CF.RAZONSOCIAL," & _
                                    "CF.CALLE, " & _
                                    "CF.NUMEROINT, " & _
                                    "CF.NUMEROEXT,  " & _
                                    "CF.COLONIA, " & _
                                    "CF.CP, " & _
                                    "CF.CIUDAD," & _
                                    "CF.ESTADO, " & _
                                    "C.ID_CLIENTE, " & _
                                    "C.NOMBRE, " & _
                                    "CF.STATUS " & _
                              "from  " & _
                                    "clientefactura cf " & _
                              "inner join  " & _
                                    "cliente c on (c.ID_CLIENTE = cf.ID_CLIENTE)  " & _
                              "where C.ID_CLIENTE ='" & MySqlHelper.EscapeString(txtID.Text) & "';")
            If dr.HasRows Then
                ' Once a row is found, txtID is locked so later saves and status changes stay on
                ' the loaded client.
                txtID.Enabled = False
                dr.Read()
                If Not dr.GetValue(1) Is DBNull.Value Then txtRFC.Text = dr.GetValue(1) Else txtRFC.Text = ""
                If Not dr.GetValue(2) Is DBNull.Value Then txtRazon.Text = dr.GetValue(2) Else txtRazon.Text = ""
                If Not dr.GetValue(3) Is DBNull.Value Then txtCalle.Text = dr.GetValue(3) Else txtCalle.Text = ""
                If Not dr.GetValue(4) Is DBNull.Value Then txtNumInt.Text = dr.GetValue(4) Else txtNumInt.Text = ""
                If Not dr.GetValue(5) Is DBNull.Value Then txtNumExt.Text = dr.GetValue(5) Else txtNumExt.Text = ""
                If Not dr.GetValue(9) Is DBNull.Value Then
                Else
                End If
                If Not dr.GetValue(8) Is DBNull.Value Then
                Else
                End If
                If Not dr.GetValue(7) Is DBNull.Value Then
                Else
                End If
                If Not dr.GetValue(6) Is DBNull.Value Then
                Else
                End If
                ' Column 11 is the client's NOMBRE, and it is written into txtTotal.
                If Not dr.GetValue(11) Is DBNull.Value Then txtTotal.Text = dr.GetValue(11) Else txtTotal.Text = ""
                ' STATUS 1 turns the button into Desactivar with image 0 of FormLogin.ImageList.
                ' Any other non-null value gives Activar with image 1, and a null STATUS leaves
                ' the button and activo as they were.
                If Not dr.GetValue(12) Is DBNull.Value Then
                    If dr.GetValue(12) = 1 Then
                        Me.TSEliminar.Image = FormLogin.ImageList.Images(0)
                        Me.TSEliminar.Text = "Desactivar"
                        activo = True
                    Else
                        Me.TSEliminar.Image = FormLogin.ImageList.Images(1)
                        Me.TSEliminar.Text = "Activar"
                        activo = False
                    End If
                End If
                ' This sets the class field insertar. AccionEmpresa has a parameter with the same
                ' name, and that parameter hides this field inside it.
                insertar = True
            Else
            End If
            dr.Close()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DatosFacturaCliente")
            ShowMsg("NO SE PUDO ACTUALIZAR EL USUARIO", ShowMsgImage.Alert)
        End Try
    End Sub
    ''' <summary>
    ''' TAB, SinPunto and SoloNumeros each get the same KeyPressEventArgs, in this order.
    ''' </summary>
    Private Sub txtID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtID.KeyPress
        funciones.TAB(e)
        funciones.SinPunto(txtID.Text, e)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtCP_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub FormAltaClienteFactura_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtID.Focus()
    End Sub

    Private Sub txtRFC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRFC.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtRFC.Text, e)
    End Sub

    Private Sub txtRazon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRazon.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtRazon.Text, e)
    End Sub

    Private Sub txtCalle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCalle.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtCalle.Text, e)
    End Sub

    Private Sub txtNumExt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumExt.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtNumExt.Text, e)
    End Sub

    Private Sub txtNumInt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumInt.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtNumInt.Text, e)
    End Sub

    Private Sub txtColonia_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SinComillas(txtColonia.Text, e)
    End Sub

    Private Sub txtCiudad_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SinComillas(txtCiudad.Text, e)
    End Sub

    Private Sub txtEstado_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SinComillas(txtEstado.Text, e)
    End Sub

    Private Sub FormAltaClienteFactura_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.Escape Then
            TSSalir_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box with text in it starts the sale lookup. Leaving it empty does nothing.
    ''' </summary>
    Private Sub txtID_Leave(sender As Object, e As EventArgs) Handles txtID.Leave
        Try
            If Trim(txtID.Text).Length > 0 Then
                ' CInt raises an error for text such as "12a" or for a value above
                ' Integer.MaxValue, such as "99999999999". The Catch logs it and the boxes stay as
                ' they are.
                buscaFolio(CInt(Trim(txtID.Text)))
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "txtID_Leave()")
        End Try
    End Sub
    ''' <summary>
    ''' Finds a sale with this folio that has status 1, was created today and belongs to the current
    ''' IDSucursal. limit 0,1 lets the While loop run at most once.
    ''' </summary>
    Private Sub buscaFolio(ByVal id As Integer)
        Dim dr As MySqlDataReader
        Try
            ' The client is joined on both id and branch. With no match, the name falls back to
            ' the sale's ALIAS_CLIENTE, and a null apellido becomes an empty string, so "Ana" with
            ' no surname gives "Ana ".
            dr = cnx.consulta("select v.id_venta,if(c.id_cliente is null,v.ALIAS_CLIENTE,concat(c.nombre,' ',if(c.apellido is null,'',c.apellido))) as cliente,  v.pagototal, c.email, c.id_cliente, c.id_sucursal  from venta v  left join cliente c on (c.id_cliente = v.id_cliente and c.id_sucursal = v.id_clientesucursal)  where v.id_venta='" & id & "' and v.status=1 and date(v.fechaalta)=date(now())  and v.id_sucursal='" & IDSucursal & "' limit 0,1;")
            If dr.HasRows Then
                While dr.Read
                    If Not dr.GetValue(1) Is DBNull.Value Then txtCliente.Text = dr.GetValue(1) Else txtCliente.Text = ""
                    If Not dr.GetValue(2) Is DBNull.Value Then txtTotal.Text = dr.GetValue(2) Else txtTotal.Text = ""
                    If Not dr.GetValue(3) Is DBNull.Value Then txtEmail.Text = dr.GetValue(3) Else txtEmail.Text = ""
                    If Not dr.GetValue(4) Is DBNull.Value Then lbIDCliente.Text = dr.GetValue(4) Else lbIDCliente.Text = ""
                    If Not dr.GetValue(5) Is DBNull.Value Then lbIDClienteSuc.Text = dr.GetValue(5) Else lbIDClienteSuc.Text = ""
                End While
            Else
                ' With no match, limpiar also clears txtID and moves focus back to it. lbIDCliente
                ' and lbIDClienteSuc keep their earlier values.
                limpiar()
            End If
            dr.Close()
            cnx.Desconecta()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "buscaFolio()")
        End Try
    End Sub
    ''' <summary>
    ''' Clears only the four folio boxes. The invoicing boxes and the company labels are left as
    ''' they are.
    ''' </summary>
    Sub limpiar()
        txtID.Text = ""
        txtCliente.Text = ""
        txtTotal.Text = ""
        txtEmail.Text = ""
        txtID.Focus()
    End Sub

    Private Sub txtEmail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmail.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtEmail.Text, e)
    End Sub

    ''' <summary>
    ''' When VerificarCorreo returns True for the trimmed address, focus goes back to the email box.
    ''' Blank text skips the check.
    ''' </summary>
    Private Sub txtEmail_Leave(sender As Object, e As EventArgs) Handles txtEmail.Leave
        Try
            If Not Trim(txtEmail.Text) = "" Then
                Dim res As Boolean = funciones.VerificarCorreo(Trim(txtEmail.Text))
                If res = True Then txtEmail.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "txtEmail_Leave")
        End Try
    End Sub

    Private Sub txtTotal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotal.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' Also clears lbIDEmpresa, so the next add or save inserts a new empresa row instead of
    ''' updating one.
    ''' </summary>
    Private Sub btnLimpiaEmpresa_Click(sender As Object, e As EventArgs) Handles btnLimpiaEmpresa.Click
        funciones.RecorrerControles(GroupBox1, False)
        lbIDEmpresa.Text = ""
        txtRFC.Focus()
    End Sub

    Private Sub txtColonia_KeyPress_1(sender As Object, e As KeyPressEventArgs) Handles txtColonia.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtColonia.Text, e)
    End Sub

    ''' <summary>
    ''' This handler is the one wired to txtCP through Handles, so TAB and SinComillas are applied
    ''' to each key press in the postal code box.
    ''' </summary>
    Private Sub txtCP_KeyPress_1(sender As Object, e As KeyPressEventArgs) Handles txtCP.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtCP.Text, e)
    End Sub

    Private Sub txtCiudad_KeyPress_1(sender As Object, e As KeyPressEventArgs) Handles txtCiudad.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtCiudad.Text, e)
    End Sub

    Private Sub txtEstado_KeyPress_1(sender As Object, e As KeyPressEventArgs) Handles txtEstado.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtEstado.Text, e)
    End Sub

    ''' <summary>
    ''' Only active companies are offered. A company is loaded only if the search left text in
    ''' lbIDEmpresa.
    ''' </summary>
    Private Sub btnBuscarRFC_Click(sender As Object, e As EventArgs) Handles btnBuscarRFC.Click
        Try
            ' 0 and 10 are the positions of id_empresa and id_sucursal in this select list, the
            ' pair that BuscarEmpresa and AccionEmpresa later use as the company key.
            ClassBusquedas.MuestraRegistros(cnx.DataTable("select id_empresa, rfc, razon, calle, exterior, interior, colonia, cp, ciudad, estado, id_sucursal from empresa where status=1"), lbIDEmpresa, lbIDEmpresaSuc, 0, 10, Me, 5)
            If Trim(lbIDEmpresa.Text).Length > 0 Then
                BuscarEmpresa(Trim(lbIDEmpresa.Text), Trim(lbIDEmpresaSuc.Text))
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnBuscarRFC_Click")
        End Try
    End Sub
    ''' <summary>
    ''' The company is found by both its id and its branch, and only if its status is 1.
    ''' </summary>
    Private Sub BuscarEmpresa(ByVal id As String, ByVal idSuc As String)
        Try
            Dim dr As MySqlDataReader
            dr = cnx.consulta("select rfc,razon,calle,exterior,interior from empresa where id_empresa='" + MySqlHelper.EscapeString(id) + "' and id_sucursal='" + MySqlHelper.EscapeString(idSuc) + "' and status=1 limit 1")
            If dr.HasRows Then
                While dr.Read
                    ' ToString turns a DBNull column into an empty string, so no null check is
                    ' needed here.
                    txtRFC.Text = dr.GetValue(0).ToString
                    txtRazon.Text = dr.GetValue(1).ToString
                    txtCalle.Text = dr.GetValue(2).ToString
                    txtNumExt.Text = dr.GetValue(3).ToString
                    txtNumInt.Text = dr.GetValue(4).ToString
                    ' Only five columns are read. Colonia, CP, ciudad, estado and the observation
                    ' box are emptied, so the user must type them again before saving.
                    txtColonia.Text = ""
                    txtCP.Text = ""
                    txtCiudad.Text = ""
                    txtEstado.Text = ""
                    txtObservacion.Text = ""
                End While
            End If
            dr.Close()
            cnx.Desconecta()
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Name, "BuscarEmpresa(" + id + "," + idSuc + ")")
        End Try
    End Sub
    ''' <summary>
    ''' The parameter insertar hides the class field of the same name. True inserts a new company
    ''' and False updates the one named in lbIDEmpresa and lbIDEmpresaSuc.
    ''' </summary>
    Private Function AccionEmpresa(ByVal insertar As Boolean) As Boolean
        Dim realizado As Boolean = False
        Dim id As Integer
        Try
            If insertar Then
                ' The second argument True makes manipuladorDatos return a number here, which is
                ' kept as id. A value above 0 counts as success and is written to the log.
                id = cnx.manipuladorDatos("insert into empresa set id_sucursal='" & IDSucursal & "', " & _
                    " rfc='" & MySqlHelper.EscapeString(Trim(txtRFC.Text)) & "'," & _
                    " razon='" & MySqlHelper.EscapeString(Trim(txtRazon.Text)) & "'," & _
                    " calle='" & MySqlHelper.EscapeString(Trim(txtCalle.Text)) & "', " & _
                    " exterior='" & MySqlHelper.EscapeString(Trim(txtNumExt.Text)) & "'," & _
                    " interior='" & MySqlHelper.EscapeString(Trim(txtNumInt.Text)) & "'," & _
                    " colonia='" & MySqlHelper.EscapeString(Trim(txtColonia.Text)) & "', " & _
                    " cp='" & MySqlHelper.EscapeString(Trim(txtCP.Text)) & "'," & _
                    " ciudad='" & MySqlHelper.EscapeString(Trim(txtCiudad.Text)) & "'," & _
                    " estado='" & MySqlHelper.EscapeString(Trim(txtEstado.Text)) & "', " & _
                    " observacion='" & MySqlHelper.EscapeString(Trim(txtObservacion.Text)) & "'," & _
                    " fechaalta=now(), status=1;", True)
                If id > 0 Then
                    realizado = True
                    cnx.Bitacora(id, "EMPRESA", "INSERT")
                End If
            Else
                ' The company is matched by the label pair, but its id_sucursal is set to the
                ' current IDSucursal. A company found under another branch is moved to this one.
                If cnx.manipuladorDatos("update empresa set id_sucursal='" & IDSucursal & "', " & _
                        " rfc='" & MySqlHelper.EscapeString(Trim(txtRFC.Text)) & "'," & _
                        " razon='" & MySqlHelper.EscapeString(Trim(txtRazon.Text)) & "'," & _
                        " calle='" & MySqlHelper.EscapeString(Trim(txtCalle.Text)) & "', " & _
                        " exterior='" & MySqlHelper.EscapeString(Trim(txtNumExt.Text)) & "'," & _
                        " interior='" & MySqlHelper.EscapeString(Trim(txtNumInt.Text)) & "'," & _
                        " colonia='" & MySqlHelper.EscapeString(Trim(txtColonia.Text)) & "', " & _
                        " cp='" & MySqlHelper.EscapeString(Trim(txtCP.Text)) & "'," & _
                        " ciudad='" & MySqlHelper.EscapeString(Trim(txtCiudad.Text)) & "'," & _
                        " estado='" & MySqlHelper.EscapeString(Trim(txtEstado.Text)) & "', " & _
                        " observacion='" & MySqlHelper.EscapeString(Trim(txtObservacion.Text)) & "', actualizacion=now()" & _
                        " where id_empresa='" & MySqlHelper.EscapeString(Trim(lbIDEmpresa.Text)) & "' and id_sucursal='" & MySqlHelper.EscapeString(Trim(lbIDEmpresaSuc.Text)) & "';", False) > 0 Then
                    realizado = True
                    ' id is only assigned in the insert branch, so on this path it is still 0.
                    cnx.Bitacora(id, "EMPRESA", "UPDATE")
                End If
            End If
            Return realizado
        Catch ex As Exception
            ' The connection is closed before logging. Callers get False, and an exception from
            ' this method never reaches them.
            cnx.Desconecta()
            cnx.Log(ex.Message, Name, "AccionEmpresa(accion=" & insertar & ")")
            Return False
        End Try
    End Function


End Class
