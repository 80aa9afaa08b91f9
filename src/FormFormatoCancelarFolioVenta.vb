' Lists the current branch's sales from today that have status 3, shows the details of one picked
' sale and cancels it. Showing the form calls limpiar, which fills ListFolios. Clicking a folio or
' pressing Enter calls mostrarFolio, which loads the sale and reveals TSCancelar. TSCancelar_Click
' checks the reason, the supervisor permission and an optional fingerprint, gathers stock returns
' for component articles, cancels the sale and only then applies those returns. The shared cnx
' connection has each reader closed and Desconecta called before the next step.
Imports MySql.Data.MySqlClient
Public Class FormFormatoCancelarFolioVenta
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim ventas As New ClassVenta
    ''' <summary>
    ''' The caller sets this before showing the form. When True, limpiar leaves out sales whose type
    ''' is the first active tipoventa row marked mostrador=1.
    ''' </summary>
    Public sinMostrador As Boolean
    ''' <summary>
    ''' Holds column 9 of the last loaded sale for TSReprint_Click. limpiarDatosFolio does not reset
    ''' it, so it keeps the previous folio's value until another folio loads.
    ''' </summary>
    Dim actualizacion As String
    Private Sub TSCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSCancelar.Click
        Try
            Dim data As MySqlDataReader
            Dim consultaRegistros As String
            ' The length is measured after trimming, so a reason of only spaces counts as empty. A
            ' trimmed reason of 19 characters gets the second message, and 20 passes.
            If Trim(txtMotivo.Text).Length <= 0 Then
                txtMotivo.Focus()
                ShowMessage.ShowMsg("CAPTURE EL MOTIVO DE CANCELACIÓN", ShowMsgImage.Alert)
            ElseIf Trim(txtMotivo.Text).Length < 20 Then
                txtMotivo.Focus()
                ShowMessage.ShowMsg("CAPTURE AL MENOS UN MOTIVO MAYOR A 20 CARACTERES", ShowMsgImage.Alert)
            Else
                cnx.permisoCoordinador()
                ' Both supervisor ids must be nonzero after permisoCoordinador runs. Otherwise the
                ' click ends with no message from this method.
                If IDUsuarioSupervisor <> 0 And IDUsuarioSupervisorSuc <> 0 Then
                    ' The fingerprint check runs only when the LECTOR_HUELLA audit setting has
                    ' value 1. A failed check exits without touching the sale or the stock.
                    If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") = True Then
                        Dim validarHuella As New ClassHuella
                        If validarHuella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) = False Then
                            Exit Sub
                        End If
                    End If

                    ' Component units to return to stock, per component article: component
                    ' quantity times sold quantity, e.g. 2 per dish with 3 sold gives 6. One row
                    ' is yielded per component article, and a row whose SUM is NULL is skipped.
                    consultaRegistros = " SELECT coalesce(SUM(c.cantidad * vd.cantidad),NULL),n.id_articulo FROM compuestodetalle c " &
                        " INNER JOIN nivelesproduccion n ON n.id_articulo = c.id_articulo" &
                        " INNER JOIN ventadetalle vd ON vd.id_articulo = c.id_articulocompuesto WHERE n.id_sucursal = '" & IDSucursal & "' AND vd.id_venta = '" & MySqlHelper.EscapeString(txtFolio.Text) & "' AND n.status = 1 GROUP BY n.id_articulo"
                    data = cnx.consulta(consultaRegistros)
                    ' Each UPDATE is built while the reader is open but runs only after the reader
                    ' is closed and the sale is cancelled. A failed cancellation therefore
                    ' discards the list.
                    Dim actualizacionesStock As New List(Of String)
                    If data.HasRows Then
                        While data.Read()
                            If Not IsDBNull(data.GetValue(0)) And Not IsDBNull(data.GetValue(1)) Then
                                actualizacionesStock.Add("UPDATE nivelesproduccion SET cantidad = cantidad + " & data.GetValue(0) & " WHERE id_sucursal = '" & IDSucursal & "' AND id_articulo = '" & data.GetValue(1) & "'")
                            End If
                        End While
                    End If
                    data.Close()
                    cnx.Desconecta()

                    ' This runs before the stock update, so if it fails, no stock is returned.
                    If Not ventas.CancelarVentaMostrador(Trim(txtFolio.Text), Nothing, Trim(txtMotivo.Text)) Then
                        ShowMessage.ShowMsg("NO SE PUDO COMPLETAR LA CANCELACIÓN DEL FOLIO.", ShowMsgImage.Alert)
                        Exit Sub
                    End If
                    ' The updates run one at a time. If one throws, the catch shows the failure
                    ' message even though the sale is already cancelled and the earlier updates
                    ' stay applied.
                    For Each actualizacionStock As String In actualizacionesStock
                        cnx.manipuladorDatos(actualizacionStock, False)
                    Next
                    ShowMessage.ShowMsg("SE CANCELÓ CON ÉXITO EL FOLIO " & Trim(txtFolio.Text) & ".", ShowMsgImage.Info)
                    ' Clears the fields, hides TSCancelar and refills the list from the database.
                    limpiar()
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSCancelar_Click")
            ShowMessage.ShowMsg("NO SE PUDO COMPLETAR LA CANCELACIÓN DEL FOLIO.", ShowMsgImage.Alert)
        End Try
    End Sub

    Private Sub FormFormatoCancelarFolioVenta_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        limpiar()
    End Sub
    Private Sub limpiar()
        Try
            ' Closes any connection left from an earlier step before LlenarList runs its own
            ' query.
            cnx.Desconecta()
            limpiarDatosFolio()
            If Not sinMostrador Then
                ' Lists only sales whose fechaalta is today, that belong to the current branch and
                ' have status 3. mostrarFolio uses the same filter.
                cnx.LlenarList("select id_venta from venta where date(fechaalta)=date(now()) and id_sucursal='" & IDSucursal & "' and status=3;", ListFolios, "id_venta", "id_venta")
            Else
                cnx.LlenarList("select id_venta from venta where date(fechaalta)=date(now()) and id_sucursal='" & IDSucursal & "' and status=3 and id_tipoventa <> (select id_tipoventa from tipoventa where mostrador=1 and status=1 limit 1);", ListFolios, "id_venta", "id_venta")
            End If

            ListFolios.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "limpiar()")
        End Try
    End Sub
    Private Sub limpiarDatosFolio()
        Try
            ' Hiding TSCancelar also blocks F9, because the key handler checks Visible.
            TSCancelar.Visible = False
            txtFolio.Text = ""
            txtTipoVenta.Text = ""
            txtFormaPago.Text = ""
            txtFechaHora.Text = ""
            txtCliente.Text = ""
            txtResponsable.Text = ""
            txtTotalVenta.Text = ""
            txtMotivo.Text = ""
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "limpiarDatosFolio()")
        End Try
    End Sub
    Private Sub mostrarFolio(ByVal folio As String)
        Try
            limpiarDatosFolio()
            ' A blank folio leaves every field empty and the cancel button hidden.
            If Trim(folio).Length > 0 Then
                Dim codigos As MySqlDataReader
                codigos = cnx.consulta("SELECT v.id_venta, sum(vt.importereal), t.tipo, v.alias_cliente, v.fechaalta, concat(u.nombre,' ',ifnull(u.apellido,'')) as usuario, v.id_cajaturno, " &
                " if(v.todopagado=0,group_concat(DISTINCT tp.tipo),concat(group_concat(DISTINCT tp.tipo),' ','TODO PAGADO')) as pago, sc.NOMBRE AS Sucursal, v.actualizacion" &
                " FROM venta v inner join ventadetallepago vt on (vt.id_venta=v.id_venta and vt.id_ventasucursal=v.id_sucursal)" &
                " inner join tipoventa t on (t.id_tipoventa=v.id_tipoventa)" &
                " inner join tipopagoventa tp on (tp.id_tipopagoventa = vt.ID_TIPOPAGOVENTA)" &
                " inner join usuario u on (u.id_usuario=v.id_usuario and u.id_sucursal=v.id_usuariosucursal)" &
                " inner join sucursal sc on sc.ID_SUCURSAL = v.ID_SUCURSAL" &
                " where v.id_venta='" & MySqlHelper.EscapeString(Trim(folio)) & "' and v.id_sucursal='" & IDSucursal & "' AND date(v.fechaalta)=date(now()) and vt.status=1 and v.status=3 group by v.id_venta;")


                ' GROUP BY v.id_venta yields at most one row, so the loop fills the fields once.
                If codigos.HasRows = True Then
                    While codigos.Read
                        txtFolio.Text = codigos.GetValue(0)
                        txtTotalVenta.Text = codigos.GetValue(1)
                        txtTipoVenta.Text = codigos.GetValue(2)
                        txtCliente.Text = codigos.GetValue(3)
                        txtFechaHora.Text = codigos.GetValue(4)
                        txtResponsable.Text = codigos.GetValue(5)
                        txtFormaPago.Text = codigos.GetValue(7)
                        txtSucursal.Text = codigos.GetValue(8)
                        actualizacion = codigos.GetValue(9)
                    End While
                    TSCancelar.Visible = True
                Else
                    ' No match, such as a folio from another day, hides both the cancel and
                    ' reprint buttons.
                    TSCancelar.Visible = False
                    TSReprint.Visible = False
                End If
                codigos.Close()
                cnx.Desconecta()
                txtMotivo.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "mostrarFolio()")
        End Try
    End Sub
    Private Sub ListFolios_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ListFolios.KeyDown
        Try
            If e.KeyValue = Keys.Enter Then
                If ListFolios.Items.Count > 0 Then
                    ' SelectedValue is the id_venta set as the value member in limpiar.
                    mostrarFolio(ListFolios.SelectedValue)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "ListFolios_KeyDown()")
        End Try
    End Sub

    Private Sub ListFolios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListFolios.Click
        Try
            If ListFolios.Items.Count > 0 Then
                mostrarFolio(ListFolios.SelectedValue)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "ListFolios_Click()")
        End Try
    End Sub

    Private Sub TSSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSSalir.Click
        Close()
    End Sub

    Private Sub FormFormatoCancelarFolioVenta_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            TSSalir_Click(sender, e)
        End If
        If e.KeyCode = Keys.F9 Then
            ' F9 acts only after a folio has loaded and made TSCancelar visible.
            If TSCancelar.Enabled And TSCancelar.Visible Then
                TSCancelar_Click(sender, e)
            End If
        End If
    End Sub


    Private Sub TSReprint_Click(sender As Object, e As EventArgs) Handles TSReprint.Click
        Dim ventaClass As New ClassVenta
        ' Reprint reads the displayed fields, so it needs a loaded folio. txtSucursal is passed
        ' untrimmed, along with the stored actualizacion and False.
        If txtFolio.Text = "" Then
            ShowMessage.ShowMsg("No se ha seleccionado ningun folio para realizar este proceso")
        Else
            ventaClass.ImprimirTicketCancelado(txtFolio.Text.Trim, txtCliente.Text.Trim, txtTipoVenta.Text.Trim, txtFechaHora.Text.Trim, txtSucursal.Text, actualizacion, False)
        End If


    End Sub
End Class
