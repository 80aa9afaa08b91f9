Imports Gma.QrCodeNet.Encoding
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports System.Net
Public Class FormOrdenServicio

    ''' <summary>
    ''' Shared database helper for the whole form. After each reader is used, the form closes it and
    ''' calls Desconecta before the next query through this object.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim telegram As New ClassTelegram
    Public BusquedaArt As Boolean = False
    ''' <summary>
    ''' Created in FormOrdenServicio_Shown, where it links txtProblema to DataGridBusquedaCodigo.
    ''' </summary>
    Private WithEvents mClassArticulo As BusquedaGrid
    Dim InventarioTable As New DataTable("Inventario")
    Dim ArticuloTable As New DataTable("Articulo")
    ''' <summary>
    ''' Set to True by buscarOrden once a stored order is loaded, and back to False by limpiar.
    ''' While it is True, txtTrabajoSolicitado_KeyPress marks every key as handled, so the
    ''' requested-work text can't be typed over during an edit.
    ''' </summary>
    Private allow As Boolean = False
    ''' <summary>
    ''' Holds the result of FormAutorizaciones.validar during TSModificar_Click. It is reset to
    ''' False after an update completes.
    ''' </summary>
    Public autorizacion As Boolean = False

    Public usuarioEjectura As String = ""

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormOrdenServicio_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Both this method and btnBuscar_Click_1 handle btnBuscar.Click, so one click resizes the form
    ''' and also opens the order search.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Me.Height = 639
    End Sub

    ''' <summary>
    ''' Lists orders whose status isn't 3, from active users, newest first. TSModificar later reads
    ''' lblIdOrden as id_sucursal and txtOrden as id_ordenservicio, which are columns 0 and 1 of
    ''' this query. lblIdOrden is cleared first so a branch id from an earlier pick isn't carried
    ''' over.
    ''' </summary>
    Private Sub btnBuscar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Try
            lblIdOrden.Text = ""
            Dim qry As String = "SELECT o.id_sucursal,o.id_ordenservicio,u.nombre AS 'SOLICITA',s.nombre AS 'AREA CON PROBLEMA',d.nombre AS 'DEPARTAMENTO' FROM ordenservicio o INNER JOIN sucursal s ON s.id_sucursal = o.id_sucursalrealiza INNER JOIN departamentos d ON d.id_departamentos = o.id_departamentos INNER JOIN usuario u ON u.id_usuario = o.ID_USUARIOSOLICITA AND u.id_sucursal = o.id_usuariosucursalsolicita WHERE o.status <>3 and u.status = 1 order by o.id_ordenservicio DESC"
            ClassBusquedas.MuestraArticulo(cnx.DataTable(qry), Me.lblIdOrden, Me.txtOrden, 0, 1, Me, 5)
            ' The order is loaded only when the search leaves an order number in txtOrden.
            If Me.txtOrden.Text.Length > 0 Then
                buscarOrden()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnBuscar_Click_1")
        End Try
    End Sub

    ''' <summary>
    ''' Builds an HTML notice for the current order and sends it over SMTP on port 587 with SSL.
    ''' Recipients come from two places: a configuration row (Bcc) and the selected department's
    ''' address (To). Returns False when the department has no address or sending throws. Returns
    ''' True only after a send that raised nothing.
    ''' </summary>
    Public Function Envia_Correo(ByVal CorreoMensaje As String) As Boolean
        Dim client As New SmtpClient
        With client
            .Credentials = New Net.NetworkCredential("notificaciones@empresa.example", "<CONTRASENA_CORREO>")
            ' The mail host is read from configuracionesauditoria on every call rather than kept
            ' in the form.
            .Host = cnx.DevolverCAMPO("ClassCorreoSucesos", "Select valor from configuracionesauditoria where configuracion = 'IP o HOST CORREO ELECTRONICO'")
            .Port = 587
            .EnableSsl = True
        End With

        Dim message As New MailMessage

        With message

            Dim i As Integer
            Dim Destinos() As String
            ' The configuration value is a comma-separated list, and each piece becomes its own
            ' Bcc address. For example "a@x,b@x" splits into two entries. Any extra rows add more
            ' addresses.
            Dim consulta11 = cnx.consulta("SELECT valor FROM configuracionesauditoria WHERE id_configuracionesauditoria = 15")
            If consulta11.HasRows Then
                While consulta11.Read
                    Destinos = Split(consulta11(0), ",")
                    For i = 0 To Destinos.Length - 1
                        .Bcc.Add(Destinos(i))
                    Next
                End While
            End If
            ' This reader must be closed and the connection released before the next cnx.consulta
            ' call, which reuses the same helper.
            consulta11.Close()
            cnx.Desconecta()

            ' COALESCE turns a NULL address into an empty string, so the single check below covers
            ' both a missing and a blank address.
            Dim consulta As MySqlDataReader = cnx.consulta("SELECT COALESCE(correo, '') AS correo FROM departamentos WHERE id_departamentos = '" & cmbDepartamento.SelectedValue & "'")

            ' When no department row exists, Read returns False and AndAlso skips reading column
            ' 0.
            If consulta.Read() AndAlso consulta(0) <> "" Then
                .To.Add(consulta(0))
            Else
                ' This early return skips the shared Close/Desconecta pair below, so it releases
                ' the reader itself before showing the message.
                consulta.Close()
                cnx.Desconecta()
                ShowMessage.ShowMsg("NO SE HA CONFIGURADO EL CORREO, FAVOR DE CONTACTAR A SU ADMINISTRADOR DE SISTEMAS")
                Return False
            End If


            consulta.Close()
            cnx.Desconecta()

            .From = New MailAddress("notificaciones@empresa.example", "Notificaciones Empresa", System.Text.Encoding.UTF8)
            .Subject = "Orden de servicio"
            .SubjectEncoding = System.Text.Encoding.UTF8
            Dim encargado As String
            ' Looks up the sender's full name (nombre plus apellido) for IDUsuario among active
            ' users. It appears in the SOLICITANTE cell.
            Dim queryUSR As String = " SELECT concat(nombre,' ',apellido) from usuario WHERE id_usuario = '" & IDUsuario & "' AND status = 1"
            encargado = cnx.DevolverCAMPO(Me.Name, queryUSR)

            ' Every value inserted into the markup passes through WebUtility.HtmlEncode, so form
            ' text containing < or & can't break the layout. The heading joins branch and order as
            ' IDSucursal-txtOrden; for example, branch 4 and order 120 give "4-120".
            .Body = " <!DOCTYPE html> <html language='es'>   " & _
                "<head>    <meta http-equiv='Content-Type' content='text/html; charset=UTF-8'/>    " & _
                "<title>Correo electronico</title>    " & _
                "<meta name='viewport' content='width=device-width, initial-scale=1.0'/> </head> " & _
                "<body style='margin: 0; padding: 0; color: #153643; font-family: Arial, sans-serif; font-size: 14px;'>   " & _
                "<table border='0' cellpadding='0' cellspacing='0' width='100%'>   <tr>   <td>   " & _
                "<table align='center' border='1' cellpadding='0' cellspacing='0' width='600' style='border-collapse: collapse;'>   " & _
                "<tr>   <td align='center' style='padding: 5px;' bgcolor='#2A3F54'>   " & _
                "<table border='0' cellpadding='0' cellspacing='0' width='100%'>   <tr>   " & _
                "<td width='25%' align='center'>   " & _
                "<img src='http://empresa.example/supervision/images/logo.png' alt='Empresa' style='display: block; margin:auto;'/>   " & _
                "</td>   <td width='75%' align='center'>   " & _
                "<h2 style='color:#fff;  margin-bottom:5px;'>  ORDEN DE SERVICIO # " & WebUtility.HtmlEncode(CStr(IDSucursal)) & "-" & WebUtility.HtmlEncode(txtOrden.Text) & _
                "  </h2>   </td>   </tr>   </table>   </td>   </tr>   " & _
                "<tr>   <td bgcolor='#ffffff' style='padding: 10px 5px 10px 5px;'>   " & _
                "<table border='0' cellpadding='0' cellspacing='0' width='100%'>   <tr>   " & _
                "<td style='padding: 20px 10px;'><b>SOLICITANTE:</b></td>   <td><b>FECHA DE SOLICITUD:</b></td> </tr>   " & _
                "<tr> <td style='padding: 0px 10px;'>" & WebUtility.HtmlEncode(encargado) & _
                "</td> <td>" & WebUtility.HtmlEncode(txtFecha.Text) & "</td> </tr> " & _
                "<tr> <td style='padding: 20px 10px;'><b>AREA DEL PROBLEMA:</b></td> </tr> " & _
                "<tr> <td style='padding: 0px 10px;'>" & WebUtility.HtmlEncode(txtProblema.Text) & _
                "</td> </tr> " & _
                "<tr> <td style='padding: 20px 10px;'><b>DESCRIPCION DEL PROBLEMA:</b></td> </tr> " & _
                "<tr> <td style='padding: 0px 10px;' colspan=2> " & WebUtility.HtmlEncode(CorreoMensaje) & _
                "   </td> </tr> <tr>    <td align='right' style='padding: 5px;'>   </td>   </tr>   " & _
                "</table>   </td>   </tr>   " & _
                "<tr>   <td bgcolor='#2A3F54' style='padding: 10px; color:#fff;'>   " & _
                "<table border='0' cellpadding='0' cellspacing='0' width='100%'>   <tr>   " & _
                "<td width='75%' align='right' style='color:#fff;'>   " & _
                "&reg; <a style='color:#fff; text-decoration:none;' href='www.empresa.example'>Empresa</a><br/>   " & _
                "Dise&ntilde;ado por el Departamento de Sistemas   </td>   </tr>   </table>   " & _
                "</td>   </tr>   </table>   </td>   </tr>   </table>   </body>   </html> "


            ' The body is HTML with accented text, so these flags make clients render the markup
            ' and read it as UTF-8.
            .IsBodyHtml = True
            .BodyEncoding = System.Text.Encoding.UTF8
            .Priority = MailPriority.Normal

            ' An SMTP error and any other exception both end in False. The caller only learns
            ' whether the send went through.
            Try
                client.Send(message)
            Catch ex As SmtpException
                Return False
            Catch ex As Exception
                Return False
            End Try

        End With
        Return True
    End Function
    ''' <summary>
    ''' Loads the order whose number is in txtOrden and switches the form into edit mode. The
    ''' diagnosis and status radios are cleared first so they don't keep values from the previous
    ''' order.
    ''' </summary>
    Private Sub buscarOrden()
        txtDiagnostico.Text = ""
        rbPendiente.Checked = False
        rbTerminado.Checked = False
        Dim consultaEj As MySqlDataReader
        Dim consultaEjecuta As String = ""

        consultaEjecuta = "SELECT  o.fechaalta, s.nombre AS 'AREA CON PROBLEMA', o.id_departamentos AS 'DEPARTAMENTO', o.descripcionsolicitado, o.status, o.descripcionejecutado FROM ordenservicio o INNER JOIN sucursal s ON s.id_sucursal = o.id_sucursalrealiza WHERE o.id_ordenservicio = '" & txtOrden.Text & "';"
        consultaEj = cnx.consulta(consultaEjecuta)
        ' Read runs before HasRows is tested. When no row matches, every field keeps its current
        ' content and the form stays in new-order mode.
        consultaEj.Read()

        If consultaEj.HasRows Then
            txtFecha.Text = consultaEj(0)
            ' Setting allow here blocks typing in txtTrabajoSolicitado until limpiar clears it
            ' again.
            allow = True
            txtProblema.Text = consultaEj(1)
            ' The stored id_departamentos selects the matching entry, because the combo's
            ' ValueMember is id_departamentos (set in FormOrdenServicio_Load).
            cmbDepartamento.SelectedValue = consultaEj(2)

            txtTrabajoSolicitado.Text = consultaEj(3)
            ' Status 2 is what TSModificar writes for PENDIENTE. Only such orders bring back their
            ' saved diagnosis and a checked Pendiente radio; other statuses leave the diagnosis
            ' blank.
            If consultaEj(4) = 2 Then
                txtDiagnostico.Text = consultaEj(5)
                rbPendiente.Checked = True
            End If
            ' Edit mode: department and area are locked, the diagnosis and status group are
            ' opened, and Modificar replaces Generar in the toolbar.
            cmbDepartamento.Enabled = False
            txtProblema.Enabled = False
            txtDiagnostico.Enabled = True
            gbStatus.Enabled = True
            TSGenerar.Visible = False
            TSModificar.Visible = True
            TSModificar.Enabled = True
            consultaEj.Close()
            cnx.Desconecta()
        End If
        ' This pair runs whether or not a row was found, so the not-found path also releases the
        ' reader and connection.
        consultaEj.Close()
        cnx.Desconecta()

    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        Try
            ' limpiar calls obtenerId itself as well, so txtOrden ends up holding a freshly
            ' computed next number.
            obtenerId()
            limpiar()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnLimpiar_Click")
        End Try


    End Sub
    ''' <summary>
    ''' Puts the form back into new-order mode: current date, empty texts, the department
    ''' placeholder, no status, and Generar visible. It clears allow and proposes the next order
    ''' number. Called on Shown, on Limpiar, and after each successful insert or update.
    ''' </summary>
    Private Sub limpiar()
        txtFecha.Text = Date.Now
        txtDiagnostico.Text = ""
        txtTrabajoSolicitado.Text = ""
        ' Value 0 is the placeholder row that FormOrdenServicio_Load unions into the combo.
        ' TSGenerar_Click rejects it.
        cmbDepartamento.SelectedValue = 0
        rbPendiente.Checked = False
        rbTerminado.Checked = False
        TSModificar.Visible = False
        TSGenerar.Visible = True
        txtTrabajoSolicitado.Enabled = True
        txtDiagnostico.Enabled = False
        cmbDepartamento.Enabled = True
        gbStatus.Enabled = False
        Me.allow = False
        obtenerId()


    End Sub
    Private Sub FormOrdenServicio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo lists a placeholder with id 0, then every active department flagged for
        ' service.
        cnx.LlenarCombo("SELECT 0 AS id_departamentos,'SELECCIONE UN DEPAR.' AS nombre union SELECT id_departamentos,nombre FROM departamentos WHERE status = 1 and servicio = 1", cmbDepartamento, "nombre", "id_departamentos")
        Dim consulta2 As String = "SELECT nombre FROM sucursal WHERE id_sucursal = " & CStr(IDSucursal)

        Dim nombreSucursal As String
        ' The current branch's name becomes the default problem area, and its id is stored in
        ' lbl_idsucursal. TSGenerar_Click writes lbl_idsucursal as id_sucursalrealiza.
        nombreSucursal = cnx.DevolverCAMPO(Me.Name, consulta2)
        obtenerId()
        txtFecha.Text = DateTime.Now
        txtProblema.Text = nombreSucursal
        lbl_idsucursal.Text = IDSucursal

    End Sub
    ''' <summary>
    ''' Proposes MAX(id_ordenservicio)+1, or 1 on an empty table, where MAX is NULL and IFNULL
    ''' supplies 1. For example, a highest id of 57 shows 58. The insert in TSGenerar_Click doesn't
    ''' use this value; its message uses the id returned by manipuladorDatos.
    ''' </summary>
    Private Sub obtenerId()
        Dim consulta3 As String = "SELECT IFNULL((SELECT MAX(id_ordenservicio) FROM ordenservicio ) + 1,1) AS ORDEN;"
        txtOrden.Text = cnx.DevolverCAMPO(Me.Name, consulta3)
    End Sub
    ''' <summary>
    ''' Returns active branches (id, name, code). When Filtrar is True, the escaped text of
    ''' txtProblema narrows the list with LIKE; for example "CEN" becomes LIKE '%CEN%'. A
    ''' MySqlException is logged and yields the empty DTS table instead of propagating.
    ''' </summary>
    Private Function DataTableSucursal(Optional ByVal Filtrar As Boolean = False) As DataTable
        Dim DTS As New DataTable

        Dim qry As String = ""
        Dim condicion As String
        Try

            If Filtrar = True Then
                condicion = " AND nombre LIKE '%" & MySqlHelper.EscapeString(txtProblema.Text) & "%'"
            Else
                condicion = ""
            End If
            qry = "SELECT id_sucursal,nombre,clave FROM sucursal WHERE status = 1 " & condicion & ";"
            Return cnx.DataTable(qry)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "DataTableSucursal")
            Return DTS
        End Try
    End Function

    Private Sub FormOrdenServicio_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            ' The lookup grid is bound to txtProblema with a 400-pixel list and column 1 as the
            ' default. limpiar runs afterwards so the form opens in new-order mode.
            mClassArticulo = New BusquedaGrid
            With mClassArticulo
                .Iniciar(Me.txtProblema, Me.DataGridBusquedaCodigo)
                .AltoLista = 400
                .ColumnaDefault = 1
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 65
            End With
            limpiar()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormOrdenServicio_Shown")
        End Try
    End Sub

    ''' <summary>
    ''' Keys typed while the grid has focus keep editing txtProblema. Letters and digits are
    ''' appended, Backspace drops the last character, and Space adds a blank; other keys change
    ''' nothing. For example, "CEN" followed by Backspace leaves "CE".
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        Try
            If (Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar)) = True Then
                txtProblema.Text = txtProblema.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtProblema.Text.Length > 0 Then
                    txtProblema.Text = Mid(txtProblema.Text, 1, Len(txtProblema.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtProblema.Text = txtProblema.Text & " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Validates, asks for confirmation, inserts the order, and then notifies by Telegram. Each
    ''' failed check shows a message, focuses the offending control and exits before anything is
    ''' written.
    ''' </summary>
    Private Sub TSGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSGenerar.Click
        Try
            Dim id As Integer = 0
            Dim validarSucursal As String
            If txtTrabajoSolicitado.TextLength = 0 Then
                ShowMessage.ShowMsg("PORFAVOR,ESCRIBA EL DETALLADO DEL PROBLEMA")
                txtTrabajoSolicitado.Focus()
                Exit Sub
            End If
            If txtProblema.TextLength = 0 Then
                ShowMessage.ShowMsg("PORFAVOR,SELECCIONE EL AREA QUE TIENE EL PROBLEMA")
                txtProblema.Focus()
                Exit Sub
            End If

            If cmbDepartamento.SelectedValue = 0 Then
                ShowMessage.ShowMsg("PORFAVOR,SELECCIONE UN DEPARTAMENTO")
                cmbDepartamento.Focus()
                Exit Sub
            End If

            ' At least 25 characters are required. Empty text was already caught above with its
            ' own message.
            If txtTrabajoSolicitado.Text.Length < 25 Then
                ShowMessage.ShowMsg("SE DEBE ESCRIBIR MINIMO 25 CARACTERES", ShowMsgImage.Alert)
                txtTrabajoSolicitado.Focus()
                Exit Sub
            End If

            ' The area text must exactly equal an existing branch name. An empty result from
            ' DevolverCAMPO means no branch matched.
            validarSucursal = "SELECT id_sucursal FROM sucursal WHERE nombre = '" & MySqlHelper.EscapeString(txtProblema.Text) & "'"
            If cnx.DevolverCAMPO(Me.Name, validarSucursal) = "" Then
                ShowMessage.ShowMsg("PORFAVOR SELECCIONE UNA SUCURSAL VALIDA")
                txtProblema.Focus()
                Exit Sub
            End If

            If ShowMessage.ShowMsg("ORDEN DE SERVICIO", "¿DESEA HACER LA SOLICITUD DE SERVICIO?", ShowMsgButtons.YesNo) = DialogResult.Yes Then
                ' fechaalta comes from the server's NOW(). The free-text description is escaped
                ' with MySqlHelper.EscapeString before it is embedded.
                Dim qry As String = "INSERT INTO ordenservicio " _
                & "SET " _
                & "fechaalta = NOW()" _
                & ",id_sucursal = '" & IDSucursal & "' " _
                & ",id_usuariosolicita = " & IDUsuario _
                & " ,id_usuariosucursalsolicita = " & IDUsuarioSuc _
                & " ,id_sucursalrealiza = '" & lbl_idsucursal.Text & "'" _
                & " ,descripcionsolicitado = '" & MySqlHelper.EscapeString(txtTrabajoSolicitado.Text) & "'" _
                & " ,id_departamentos =  " & cmbDepartamento.SelectedValue & ";"
                ' With True, manipuladorDatos returns the new id. A value of 0 or less is treated
                ' as a failed insert, and no notice is sent.
                id = cnx.manipuladorDatos(qry, True)
                Dim mensaje As String

                If id > 0 Then

                    mensaje = "NUEVA ORDEN DE SERVICIO PARA " & cmbDepartamento.Text & ": No." & id & " - " & txtTrabajoSolicitado.Text


                    ' Every branch of this If posts to prOperativo as well as to a department
                    ' channel. Departments other than the three named here go to prMantenimiento;
                    ' for example "MERCADOTECNIA" reaches prMercadotecnia and prOperativo.
                    If cmbDepartamento.Text = "SISTEMAS" Then
                        telegram.configuraMensaje(telegram.prSistemas, "", mensaje)
                        telegram.configuraMensaje(telegram.prOperativo, "", mensaje)


                    ElseIf cmbDepartamento.Text = "MANTENIMIENTO" Then
                        telegram.configuraMensaje(telegram.prMantenimiento, "", mensaje)
                        telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                    ElseIf cmbDepartamento.Text = "MERCADOTECNIA" Then
                        telegram.configuraMensaje(telegram.prMercadotecnia, "", mensaje)
                        telegram.configuraMensaje(telegram.prOperativo, "", mensaje)

                    Else
                        telegram.configuraMensaje(telegram.prMantenimiento, "", mensaje)
                        telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                    End If

                    ShowMessage.ShowMsg("LA ORDEN DE SERVICIO HA SIDO REGISTRADA", ShowMsgImage.Info)
                    cnx.Desconecta()
                    ' Resetting after the insert clears the texts and proposes the following order
                    ' number.
                    limpiar()
                Else
                    ShowMessage.ShowMsg("EL DATO NO HA SIDO REGISTRADO", ShowMsgImage.Alert)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGenerar_Click")
        End Try
    End Sub

    Private Sub txtTrabajoSolicitado_TextChanged(sender As Object, e As EventArgs)
        If allow = True Then
        Else
            txtTrabajoSolicitado.Text = UCase(txtTrabajoSolicitado.Text)
            txtTrabajoSolicitado.Select(txtTrabajoSolicitado.TextLength(), 0)
        End If
    End Sub

    ''' <summary>
    ''' Records the diagnosis and the new status for the loaded order. Three checks come first: the
    ''' diagnosis is present, it has at least 25 characters, and a status is chosen. Then a
    ''' coordinator or supervisor must authorise the change.
    ''' </summary>
    Private Sub TSModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSModificar.Click
        Try
            Dim qUpdate As String = ""
            Dim qStatus As String = ""
            Dim rStatus As String = ""
            Dim mensaje As String
            If txtDiagnostico.Text.Length = 0 Then
                ShowMessage.ShowMsg("PORFAVOR,ESCRIBA EL DIAGNOSTICO DEL PROBLEMA")
                txtDiagnostico.Focus()
                Exit Sub
            End If
            If txtDiagnostico.Text.Length < 25 Then
                ShowMessage.ShowMsg("SE DEBE ESCRIBIR MINIMO 25 CARACTERES", ShowMsgImage.Alert)
                txtDiagnostico.Focus()
                Exit Sub
            End If
            If rbPendiente.Checked = False And rbTerminado.Checked = False Then
                ShowMessage.ShowMsg("PORFAVOR, SELECCIONE UN STATUS PARA EL SERVICIO")
                Exit Sub
            End If

            ' The dialog is shown once with the COORDINADOR option. If validar fails, the option
            ' switches to SUPERVISOR and validar is called again without showing the dialog a
            ' second time.
            FormAutorizaciones.opcion = "COORDINADOR"
            FormAutorizaciones.ShowDialog()
            autorizacion = FormAutorizaciones.validar()

            If Not autorizacion Then
                FormAutorizaciones.opcion = "SUPERVISOR"
                autorizacion = FormAutorizaciones.validar()
            End If
            ' Without either authorisation, nothing is written and the form keeps its current
            ' contents.
            If Not autorizacion Then
                Exit Sub
            End If
            ' Pendiente writes status 2 and Terminado writes status 3. Status 3 orders drop out of
            ' the search list in btnBuscar_Click_1, while status 2 orders reload their diagnosis
            ' in buscarOrden.
            If rbPendiente.Checked = True Then
                qStatus = " ,status = 2"
                rStatus = "PENDIENTE"
            End If
            If rbTerminado.Checked = True Then
                qStatus = " ,status = 3"
                rStatus = "TERMINADO"
            End If


            ' tiempoejecucion is computed by the server as whole days since fechaalta; an order
            ' created three days earlier stores "3 DIAS". The row must match both the order number
            ' and the branch taken from the search pick in lblIdOrden.
            qUpdate = "UPDATE ordenservicio " _
                & "SET " _
                & "id_usuarioejecuta = '" & IDUsuario & "'" _
                & ", id_usuariosucursalejecuta = '" & IDUsuarioSuc & "'" _
                & ", descripcionejecutado = '" & MySqlHelper.EscapeString(txtDiagnostico.Text) & "'" _
                & ", actualizacion = NOW()," _
                & "id_sucursalactualiza = '" & IDSucursal & "', " _
                & "fecharealizacion = NOW(), tiempoejecucion = CONCAT(DATEDIFF(NOW(),fechaalta),' DIAS')" _
                & qStatus _
                & " WHERE id_ordenservicio = '" & txtOrden.Text & "' and id_sucursal = '" & lblIdOrden.Text & "'"

            cnx.manipuladorDatos(qUpdate, False)

            ' The notice includes the status word, the order number and the diagnosis. It is
            ' routed to the same channels as a new order.
            mensaje = "DIAGNOSTICO DE ORDEN DE SERVICIO PARA " & cmbDepartamento.Text & ": STATUS " & rStatus & " No." & txtOrden.Text & " - " & txtDiagnostico.Text


            If cmbDepartamento.Text = "SISTEMAS" Then
                telegram.configuraMensaje(telegram.prSistemas, "", mensaje)
                telegram.configuraMensaje(telegram.prOperativo, "", mensaje)


            ElseIf cmbDepartamento.Text = "MANTENIMIENTO" Then
                telegram.configuraMensaje(telegram.prMantenimiento, "", mensaje)
                telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
            ElseIf cmbDepartamento.Text = "MERCADOTECNIA" Then
                telegram.configuraMensaje(telegram.prMercadotecnia, "", mensaje)
                telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
            Else
                telegram.configuraMensaje(telegram.prMantenimiento, "", mensaje)
                telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
            End If
            ShowMessage.ShowMsg("LA ORDEN HA SIDO ACTUALIZADA", ShowMsgImage.Info)
            ' Cleared so a later update doesn't start with a stale authorisation.
            autorizacion = False

            ' Returns to new-order mode, which also clears allow and hides Modificar.
            limpiar()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSModificar_Click")
        End Try

    End Sub

    Private Sub txtTrabajoSolicitado_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTrabajoSolicitado.KeyDown

    End Sub

    ''' <summary>
    ''' While an existing order is loaded, the key is marked handled before the shared nom_KeyPress
    ''' filter runs.
    ''' </summary>
    Private Sub txtTrabajoSolicitado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTrabajoSolicitado.KeyPress
        If allow Then
            e.Handled = True
        End If
        funciones.nom_KeyPress(sender, e)
    End Sub
    Private Sub txtProblema_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtProblema.KeyPress
        funciones.nom_KeyPress(sender, e)
    End Sub

    Private Sub txtDiagnostico_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDiagnostico.KeyPress
        funciones.nom_KeyPress(sender, e)
    End Sub

    ''' <summary>
    ''' Uppercases each change. Replacing Text resets the caret, so Select puts it back at the end
    ''' to let typing continue in place.
    ''' </summary>
    Private Sub txtTrabajoSolicitado_TextChanged_1(sender As Object, e As EventArgs) Handles txtTrabajoSolicitado.TextChanged
        txtTrabajoSolicitado.Text = UCase(txtTrabajoSolicitado.Text)
        txtTrabajoSolicitado.Select(txtTrabajoSolicitado.TextLength(), 0)
    End Sub

    ''' <summary>
    ''' Keeps the diagnosis in capitals. The caret is moved back to the end after each replacement
    ''' of the text.
    ''' </summary>
    Private Sub txtDiagnostico_TextChanged(sender As Object, e As EventArgs) Handles txtDiagnostico.TextChanged
        txtDiagnostico.Text = UCase(txtDiagnostico.Text)
        txtDiagnostico.Select(txtDiagnostico.TextLength(), 0)
    End Sub

End Class
