Imports MySql.Data.MySqlClient
Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Object whose validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) result gates
    ''' consumption sales in sbCobrar when the LECTOR_HUELLA setting is 1; a False result stops the
    ''' charge.
    ''' </summary>
    Dim huella As ClassHuella

    Dim num_tarjeta As String

    ''' <summary>
    ''' Read by sbCobrar, where a value of 5 skips the home-delivery service checks.
    ''' </summary>
    Public tipomedio As Short

    ''' <summary>
    ''' Returns True when promoID is among the promotions that apply to this sale right now. Such a
    ''' promotion is active today, enabled for branch IDSucursal, has compraminima not above the
    ''' sale total, and is linked to articles (ligadoarticulo=1) that are either unrestricted or
    ''' include an id from ArregloIdArticulo. The whole eligible list is loaded and then filtered in
    ''' memory by id. Any failure, such as a non-numeric total or promoID, is logged and yields
    ''' False.
    ''' </summary>
    Public Function buscarPromocion(promoID As String) As Boolean

        Dim existe As Boolean = False
        Dim tarjeta As String

        If num_tarjeta <> "0" Then
            tarjeta = " or p.solotarjeta=1"
        Else
            tarjeta = ""
        End If
        Try

            Dim dts As DataRow()
            Dim promociones As DataTable
            ' The LEFT JOIN gives a NULL article to promotions with no promocionaplica rows, and
            ' the IF turns that into 1 so they pass. Otherwise a row passes only if its article is
            ' in ArregloIdArticulo, which must therefore hold a comma-separated list of ids. GROUP
            ' BY folds the one-row-per-article join back to one row per promotion. Example: a
            ' total of 150 drops a promotion with compraminima 200 and keeps one with 100.
            promociones = cnx.DataTable("SELECT p.id_promocion, p.nombre, p.imagen " & " FROM promocion p " & "  INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion) " &
                                     " left join promocionaplica pa on (pa.ID_PROMOCION = p.ID_PROMOCION) " &
                                     " WHERE (curdate() BETWEEN p.FECHAINICIO AND p.FECHAFIN) AND p.status=1 " &
                                     " AND ps.status=1 AND ps.id_sucursal='" & IDSucursal & "' " &
                                     " AND '" & CDec(txtTotalVenta.Text) & "' >= p.compraminima " &
                                     "AND /*pa.id_articulo is null AND*/ if(pa.ID_ARTICULO IS NULL, 1, pa.ID_ARTICULO IN (" + ArregloIdArticulo + ")) = 1 " &
                                     "and ligadoarticulo=1  GROUP BY p.id_promocion;")

            ' DataTable.Select filters the loaded rows in memory: promoID "12" becomes the filter
            ' id_promocion=12. CInt throws on non-numeric text, which lands in the Catch.
            dts = promociones.Select("id_promocion=" & CInt(promoID))

            If (dts.Length > 0) Then
                existe = True
            End If
            Return existe
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AumentaDisminuyeCantidad")
        End Try
        Return existe
    End Function
    ''' <summary>
    ''' Entry point of a charge. It stops if the physical inventory is already captured or
    ''' fnValidaSucursalPlataforma rejects, then reads the OPERATIVO COMO REPARTIDOR setting. With
    ''' "1" it only shows the operative panel, and btnAceptaOperativo_Click carries on from there.
    ''' Any other value goes straight to sbCobrar, where only "0" turns on the panel-field
    ''' validation.
    ''' </summary>
    Private Sub btnCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCobrar.Click
        Try
            If ventas.InventarioFisicoCapturado() Then
                ShowMessage.ShowMsg("YA SE HA CAPTURADO EL INVENTARIO FISICO, FAVOR DE VERIFICAR...", ShowMsgImage.Alert, "LANNENEX")
                Exit Sub
            End If
            If fnValidaSucursalPlataforma() = False Then
                Exit Sub
            End If
            Dim operativoComoRepartidor As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            If operativoComoRepartidor = "1" Then
                pnlOperativoEvento.Visible = True
            Else
                sbCobrar(operativoComoRepartidor)
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnCobrar_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnCobrar_Click")
        End Try
    End Sub

#Region "VALIDAR ARTICULOS DE RAPPI"
    ''' <summary>
    ''' Checks each parent row of the sale grid (COMPUESTO = "padre"; other rows are skipped)
    ''' against active families whose name contains PLATAFORMA, with one query per row. A platform
    ''' sale needs every parent article to be a platform article, and a normal sale (value 2 or
    ''' less) may hold none. The first offending row shows a message and returns False, while an
    ''' empty grid returns True. An exception is logged and, with no Return reached, the function
    ''' yields Boolean's default False.
    ''' </summary>
    Private Function fnValidaArticulosRappi() As Boolean
        Try
            If cmbPlataformas.SelectedValue > 2 Then 'MAYOR A 2... quiere decir que selecciono plataformas
                If DataGridVenta.RowCount > 0 Then
                    For i As Integer = 0 To DataGridVenta.RowCount - 1
                        If DataGridVenta.Rows(i).Cells("COMPUESTO").Value = "padre" Then
                            If cnx.DevolverCAMPO(Me.Name, "SELECT a.ID_ARTICULO FROM articulo a
INNER JOIN familia f ON f.ID_FAMILIA = a.ID_FAMILIA
WHERE f.status = 1 AND f.FAMILIA LIKE '%PLATAFORMA%' AND a.ID_ARTICULO = " & DataGridVenta.Rows(i).Cells("ID_ARTICULO").Value & ";") = "" Then
                                ShowMessage.ShowMsg("SOLO SE PERMITEN ARTICULOS DE PLATAFORMA PARA UNA VENTA DE " & cmbPlataformas.Text & ", VERIFIQUE POR FAVOR.", ShowMsgImage.Alert)
                                Return False
                            End If
                        End If
                    Next
                End If
            Else
                If DataGridVenta.RowCount > 0 Then
                    For i As Integer = 0 To DataGridVenta.RowCount - 1
                        If DataGridVenta.Rows(i).Cells("COMPUESTO").Value = "padre" Then
                            If cnx.DevolverCAMPO(Me.Name, "SELECT a.ID_ARTICULO FROM articulo a
INNER JOIN familia f ON f.ID_FAMILIA = a.ID_FAMILIA
WHERE f.status = 1 AND f.FAMILIA LIKE '%PLATAFORMA%' AND a.ID_ARTICULO = " & DataGridVenta.Rows(i).Cells("ID_ARTICULO").Value & ";") <> "" Then
                                ShowMessage.ShowMsg("NO SE PERMITEN ARTICULOS DE PLATAFORMA PARA UNA VENTA NORMAL, VERIFIQUE POR FAVOR.", ShowMsgImage.Alert)
                                Return False
                            End If
                        End If
                    Next
                End If
            End If

            Return True
        Catch ex As Exception
            cnx.Log(ex.ToString, Me.Name, "fnValidaArticulosRappi")
        End Try
    End Function

    ''' <summary>
    ''' Applies the same platform rule as fnValidaArticulosRappi to a single article id instead of
    ''' the grid rows. It opens its own ClassConexion and closes it in Finally on every path; an
    ''' exception returns the default False.
    ''' </summary>
    Private Function fnValidaArticulosRappiCaptura(ByVal id_articulo As Integer) As Boolean
        Dim cnxLocal As New ClassConexion
        Try

            If cmbPlataformas.SelectedValue > 2 Then 'MAYOR A 2... quiere decir que selecciono plataformas
                If cnxLocal.DevolverCAMPO(Me.Name, "SELECT a.ID_ARTICULO FROM articulo a
INNER JOIN familia f ON f.ID_FAMILIA = a.ID_FAMILIA
WHERE f.status = 1 AND f.FAMILIA LIKE '%PLATAFORMA%' AND a.ID_ARTICULO = " & id_articulo & ";") = "" Then
                    ShowMessage.ShowMsg("SOLO SE PERMITEN ARTICULOS DE PLATAFORMA PARA UNA VENTA DE " & cmbPlataformas.Text & ", VERIFIQUE POR FAVOR.", ShowMsgImage.Alert)
                    Return False
                End If
            Else
                If cnxLocal.DevolverCAMPO(Me.Name, "SELECT a.ID_ARTICULO FROM articulo a
INNER JOIN familia f ON f.ID_FAMILIA = a.ID_FAMILIA
WHERE f.status = 1 AND f.FAMILIA LIKE '%PLATAFORMA%' AND a.ID_ARTICULO = " & id_articulo & ";") <> "" Then
                    ShowMessage.ShowMsg("NO SE PERMITEN ARTICULOS DE PLATAFORMA PARA UNA VENTA NORMAL, VERIFIQUE POR FAVOR.", ShowMsgImage.Alert)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            cnx.Log(ex.ToString, Me.Name, "fnValidaArticulosRappi")
        Finally
            cnxLocal.Desconecta()
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Resumes a charge that btnCobrar_Click paused on the operative panel. It reads the first and
    ''' last name for the id chosen in cmbOperativoEvento, hides the panel, passes both names with
    ''' the re-read setting to BusquedaCliente, and only then runs sbCobrar. While the setting stays
    ''' "1", sbCobrar skips the panel-field validation that only "0" triggers.
    ''' </summary>
    Private Sub btnAceptaOperativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptaOperativo.Click
        Dim usuario1 As String = ""
        Dim usuario2 As String = ""
        Dim operativoComoRepartidor As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
        usuario1 = cnx.DevolverCAMPO(Me.Name, "SELECT NOMBRE FROM USUARIO WHERE ID_USUARIO = " & cmbOperativoEvento.SelectedValue & ";")
        usuario2 = cnx.DevolverCAMPO(Me.Name, "SELECT APELLIDO FROM USUARIO WHERE ID_USUARIO = " & cmbOperativoEvento.SelectedValue & ";")
        pnlOperativoEvento.Visible = False
        BusquedaCliente(operativoComoRepartidor, usuario1, usuario2)
        sbCobrar(operativoComoRepartidor)
    End Sub

    ''' <summary>
    ''' Runs the checks of a charge in a fixed order: consumption authorization, panel validation,
    ''' home-delivery service, colony, then phone. After that it takes either the pending-sale path
    ''' (lblD_Venta filled) or the new-sale path and opens the payment dialogs. Most failed checks
    ''' show a message and exit, re-enabling btnCobrar where it was already disabled. With an empty
    ''' grid nothing is checked.
    ''' </summary>
    Private Sub sbCobrar(Optional ByVal operativosalidaregreso As String = "")
        Dim idAPara As String = ""
        Dim idAOrigen As String = ""

        Dim Lista As New ArrayList
        Dim Correlativo As Integer = 1

        Dim fechatmp As String = ""
        Dim operacion As String = ""

        Try

            If (DataGridVenta.RowCount > 0) Then
                ventas.consumo = Convert.ToInt32(consumo)

                ' A consumption sale (consumo = 1) may not use a platform, meaning a platform
                ' value above 2.
                If (Convert.ToInt32(consumo) = 1) And (cmbPlataformas.SelectedValue > 2) Then
                    ShowMessage.ShowMsg("LOS CONSUMOS NO PUEDEN SER DE ARTICULOS DE PLATAFORMA", ShowMsgImage.Alert)
                    Exit Sub
                End If

                If Convert.ToInt32(consumo) = 1 Then
                    ' Consumption needs a coordinator. After the Continue/Cancel prompt, the
                    ' charge goes on only if permisoCoordinador leaves IDUsuarioSupervisor or
                    ' IDUsuarioSupervisorSuc non-zero.
                    If ShowMessage.ShowMsg("Se requiere autorización del coordinador " & vbCrLf & "para generar la venta del consumo", "¿Desea continuar?", ShowMsgButtons.ContinueCancel, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    cnx.permisoCoordinador()
                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                        Exit Sub
                    End If
                    ' When the LECTOR_HUELLA setting row has valor=1, the supervisor ids just
                    ' obtained must also pass huella.validarHuella.
                    If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") = True Then
                        If huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) = False Then
                            Exit Sub
                        End If
                    End If
                End If

                ' Only for "0": RecorrerControles walks PanelVentaFinal, and if it leaves the
                ' shared validar flag True the charge stops. The flag is cleared here so the next
                ' attempt starts from False.
                If operativosalidaregreso = "0" Then

                    funciones.RecorrerControles(PanelVentaFinal, True)

                    If validar = True Then
                        validar = False
                        Exit Sub
                    End If
                End If

                ' Home-delivery service checks apply only to a sale with no remote client,
                ' platform value 2 or more, tipomedio other than 5 and checkPasoporel unchecked;
                ' branch 9 skips them for consumption sales. Example: value 2 with no service line
                ' and operativo "0" shows the message and stops, value 3 stops silently, and value
                ' 1 skips these checks.
                If lbl_IDClienteremoto.Text = "" Then
                    If cmbPlataformas.SelectedValue >= 2 Then
                        If tipomedio <> 5 Then
                            If checkPasoporel.Checked = False Then
                                If IDSucursal = 9 Then
                                    If consumo = False Then
                                        If fnValidarSAD() = False Then
                                            If operativosalidaregreso = "0" And Not (cmbPlataformas.SelectedValue > 2) Then
                                                ShowMessage.ShowMsg("AGREGUE EL SERVICIO A DOMICILIO", ShowMsgImage.Alert)
                                            End If
                                            Exit Sub
                                        End If

                                        ' fnValidarPrecioSAD compares the captured delivery price
                                        ' with the selected colony's price; a mismatch stops the
                                        ' charge.
                                        If fnValidarPrecioSAD() = False Then
                                            ShowMessage.ShowMsg("EL PRECIO DEL SERVICIO A DOMICILIO CAPTURADO NO COINCIDE CON EL DE LA COLONIA SELECCIONADA, FAVOR DE ACTUALIZARLO...", ShowMsgImage.Alert)
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    ' Every branch other than 9 runs both checks, whether or not
                                    ' the sale is a consumption.
                                    If fnValidarSAD() = False Then
                                        If operativosalidaregreso = "0" And Not cmbPlataformas.SelectedValue > 2 Then
                                            ShowMessage.ShowMsg("AGREGUE EL SERVICIO A DOMICILIO", ShowMsgImage.Alert)
                                        End If
                                        Exit Sub
                                    End If
                                    If fnValidarPrecioSAD() = False Then
                                        ShowMessage.ShowMsg("EL PRECIO DEL SERVICIO A DOMICILIO CAPTURADO NO COINCIDE CON EL DE LA COLONIA SELECCIONADA, FAVOR DE ACTUALIZARLO...", ShowMsgImage.Alert)
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                'VALIDACION DE COLONIA
                If Trim(lbIDColonia.Text) = "" And Trim(lbIDColSuc.Text) = "" And lbl_IDClienteremoto.Text = "" Then
                    ' Reached when both colony id labels are blank and there is no remote client.
                    ' Yes opens FormAutorizaciones as COORDINADOR and continues only if a
                    ' supervisor id is set afterwards. No returns focus to txtColonia and stops.
                    If ShowMessage.ShowMsg("VERIFICA QUE LA COLONIA SE HA ESCRITO CORRECTAMENTE " & vbCrLf & Trim(txtColonia.Text) & vbCrLf & vbCrLf & "SI ES CORRECTO PIDE AUTORIZACIÓN AL COORDINADOR. " & vbCrLf & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        'ENVIAR AUTORIZACION DE COLONIA NUEVA AL COORDINADOR.
                        FormAutorizaciones.opcion = "COORDINADOR"
                        FormAutorizaciones.ShowDialog()
                        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                            ShowMessage.ShowMsg("NO TIENES PERMISO PARA DAR DE ALTA UNA COLONIA", ShowMsgImage.Critical)
                            txtColonia.Focus()
                            Exit Sub
                        End If
                    Else
                        txtColonia.Focus()
                        Exit Sub
                    End If
                End If

                ' From here btnCobrar is disabled, and every exit path below re-enables it. A
                ' blank or shorter phone goes to the Else message instead.
                If (Trim(txtTelefono.Text) <> "" And txtTelefono.Text.Length >= 6) Then
                    ventas.observacionVenta = Trim(txtObservacion.Text)
                    btnCobrar.Enabled = False
                    ' A filled lblD_Venta means a pending sale is being charged. This branch
                    ' always ends in Exit Sub, so the new-sale code below runs only when the label
                    ' is blank.
                    If Trim(lblD_Venta.Text) <> "" Then
                        With ventas
                            .id_venta = Trim(lblD_Venta.Text)
                            .id_ventasucursal = Trim(lbIDVentaSuc.Text)
                            ' operacion takes codigoout from the pending sale's payment detail;
                            ' when non-empty it is copied into FormPagoVenta.txtOperacion.
                            operacion = cnx.DevolverCAMPO(Me.Name, "Select codigoout from ventatmpdetallepago where id_ventatmp = " & .id_venta & " and id_ventatmpsucursal = " & .id_ventasucursal)

                            If checkTodoPagado.Checked = True Then
                                If cmbSucursales.SelectedIndex < 0 Then
                                    cmbSucursales.Focus()
                                    ShowMessage.ShowMsg("DEBES SELECCIONAR LA SUCURSAL DONDE SE COBRÓ EL TODO PAGADO", ShowMsgImage.Alert)
                                    btnCobrar.Enabled = True
                                    Exit Sub
                                Else
                                    ventas.SucursalTodoPagado = cmbSucursales.Text
                                    ventas.id_sucursalTodopagado = cmbSucursales.SelectedValue
                                    ventas.todopagado = 1
                                End If
                            Else
                                ventas.todopagado = 0
                                ventas.SucursalTodoPagado = Nothing
                                ventas.id_sucursalTodopagado = 0
                                operacion = cnx.DevolverCAMPO(Me.Name, "Select codigoout from ventatmpdetallepago where id_ventatmp = " & .id_venta & " and id_ventatmpsucursal = " & .id_ventasucursal)
                            End If
                        End With

                        ' Stops if the pending sale is already charged (cobrado=1) or cancelled
                        ' (cobrado=0 and status=0), checked against the database rather than the
                        ' form.
                        If (cnx.devolverRegistro(Me.Name, "select id_venta from ventatmp where id_venta='" & Trim(lblD_Venta.Text) & "' and id_sucursal='" & Trim(lbIDVentaSuc.Text) & "' and cobrado=1;")) Then
                            ShowMessage.ShowMsg("LA VENTA PENDIENTE CON FOLIO " & Trim(lblD_Venta.Text) & " YA SE HA COBRADO.", ShowMsgImage.Alert)
                            btnCobrar.Enabled = True
                            Exit Sub
                        End If

                        If (cnx.devolverRegistro(Me.Name, "select id_venta from ventatmp where id_venta='" & Trim(lblD_Venta.Text) & "' and id_sucursal='" & Trim(lbIDVentaSuc.Text) & "' and cobrado=0 and status=0;")) Then
                            ShowMessage.ShowMsg("LA VENTA PENDIENTE CON FOLIO " & Trim(lblD_Venta.Text) & " YA HA SIDO CANCELADA.", ShowMsgImage.Critical)
                            btnCobrar.Enabled = True
                            Exit Sub
                        End If

                        ' fechaproduccion of the uncharged pending sale goes to FormPagoVenta as
                        ' FechaTmp.
                        fechatmp = cnx.DevolverCAMPO(Me.Name, "select fechaproduccion from ventatmp where id_venta='" & Trim(lblD_Venta.Text) & "' and id_sucursal='" & Trim(lbIDVentaSuc.Text) & "' and cobrado=0;")

                        ' The form stays disabled while the modal payment dialog runs; both it and
                        ' btnCobrar are re-enabled once ShowDialog returns.
                        Me.Enabled = False

                        FormPagoVenta.form = Me.Name.ToUpper
                        FormPagoVenta.FechaTmp = fechatmp

                        FormPagoVenta.btnGuardar.Enabled = False
                        FormPagoVenta.btnCobrar.Enabled = True


                        If operacion <> "" Then
                            FormPagoVenta.txtOperacion.Text = operacion
                        End If


                        FormPagoVenta.txtTotalVenta.Text = CDec(txtTotalVenta.Text)

                        ' With checkPasoporel, payment goes through FormSeleccionTipoPago with
                        ' tipoFormaPago True and EsPlataforma set for platform values above 2.
                        ' Otherwise FormPagoVenta opens directly with the card commission and
                        ' tipoFormaPago False.
                        If checkPasoporel.Checked = True Then
                            FormSeleccionTipoPago.EsPlataforma = IIf(cmbPlataformas.SelectedValue > 2, True, False)
                            FormSeleccionTipoPago.txtImporte.Text = "$ " & txtTotalVenta.Text
                            FormSeleccionTipoPago.form = Me.Name.ToUpper
                            FormSeleccionTipoPago.opcionCobro = "COBRAR"
                            FormPagoVenta.tipoFormaPago = True
                            FormSeleccionTipoPago.ShowDialog()
                        Else
                            FormPagoVenta.txt_ComisionTarjeta.Text = txt_ComisionTarjeta.Text
                            FormPagoVenta.tipoFormaPago = False
                            FormPagoVenta.ShowDialog()
                        End If
                        btnCobrar.Enabled = True
                        Me.Enabled = True

                        Exit Sub
                    End If

                    If checkTodoPagado.Checked = True Then

                        If cmbSucursales.SelectedIndex < 0 Then
                            cmbSucursales.Focus()
                            ShowMessage.ShowMsg("DEBES SELECCIONAR LA SUCURSAL DONDE SE COBRÓ EL TODO PAGADO", ShowMsgImage.Alert)
                            btnCobrar.Enabled = True
                            Exit Sub
                        Else
                            If ShowMessage.ShowMsg("EL PEDIDO TODO PAGADO FUE COBRADO EN LA SUCURSAL " & cmbSucursales.Text & vbCrLf & "SE ENVIARÁ EL PRODUCTO DE ESTA SUCURSAL" & vbCrLf & "¿DESEA CONTINUAR? ", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                cmbSucursales.Focus()
                                btnCobrar.Enabled = True
                                Exit Sub
                            Else
                                ventas.SucursalTodoPagado = cmbSucursales.Text
                                ventas.id_sucursalTodopagado = cmbSucursales.SelectedValue
                                ventas.todopagado = 1
                            End If
                        End If
                    Else
                        ventas.todopagado = 0
                        ventas.SucursalTodoPagado = Nothing
                        ventas.id_sucursalTodopagado = 0
                    End If
                    Me.Enabled = False

                    ' On this path fechatmp and operacion are still empty, since only the
                    ' pending-sale path fills them, so FechaTmp gets an empty string and
                    ' txtOperacion keeps its text.
                    FormPagoVenta.FechaTmp = fechatmp

                    If operacion <> "" Then
                        FormPagoVenta.txtOperacion.Text = operacion
                    End If
                    FormPagoVenta.txtTotalVenta.Text = txtTotalVenta.Text

                    ' New sales always go through FormSeleccionTipoPago, whatever checkPasoporel
                    ' says.
                    FormSeleccionTipoPago.EsPlataforma = IIf(cmbPlataformas.SelectedValue > 2, True, False)
                    FormSeleccionTipoPago.txtImporte.Text = "$ " & txtTotalVenta.Text
                    FormSeleccionTipoPago.form = Me.Name.ToUpper
                    FormSeleccionTipoPago.opcionCobro = "COBRAR"
                    FormPagoVenta.tipoFormaPago = True
                    FormSeleccionTipoPago.ShowDialog()

                    btnCobrar.Enabled = True
                Else
                    ShowMessage.ShowMsg("DEBE INGRESAR EL TELÉFONO MÍNIMO 6 CARACTERES", ShowMsgImage.Alert)
                    txtTelefono.Focus()
                End If
            End If
            ' Reached after the new-sale dialog, with an empty grid, or after a rejected phone.
            Me.Enabled = True

        Catch ex As Exception
            ' On any exception the error is logged and both btnCobrar and the form are re-enabled
            ' so the charge can be retried.
            cnx.Log(ex.ToString, Me.Name, "sbCobrar")
            btnCobrar.Enabled = True
            Me.Enabled = True
        End Try
    End Sub

End Class
