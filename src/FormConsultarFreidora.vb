''' <summary>
''' Looks up one active fryer record and lets the user edit its size, cans to order, reorder
''' interval and order dates, then writes them back to the FREIDORAS table. The search button opens
''' a picker over active fryers, and buscarFreidora reads the chosen id from lblFreidoraOculta to
''' fill the controls. Saving runs both validators, asks for confirmation, sends an UPDATE keyed by
''' txtIdFreidora and then resets the form with Limpiar. The next-order date is normally recomputed
''' as last-order date plus the interval, and two flags suppress that recomputation while a stored
''' record is loaded. The handlers rely on cnx and funciones, which are created only in the Shown
''' handler.
''' </summary>
Public Class FormConsultarFreidora

    Dim cnx As ClassConexion
    Dim funciones As ClassFunciones
    ''' <summary>
    ''' The two flags are raised by buscarFreidora around loading the interval, so the ValueChanged
    ''' handlers keep the stored next-order date instead of recalculating it.
    ''' </summary>
    Dim bBuscarProximoPedido As Boolean = False
    Dim bBuscarProximoPedido2 As Boolean = False

    Private Sub FormConsultarFreidora_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cnx = New ClassConexion()
        funciones = New ClassFunciones()
        cmbFreidora.SelectedIndex() = 0
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            ' The picker is filled from a query of active fryers and receives the hidden label and
            ' textbox; buscarFreidora then queries by the id left in lblFreidoraOculta.
            ClassBusquedas.MuestraArticulo(cnx.DataTable("SELECT id_freidora, tamano FROM FREIDORAS where status=1;"), lblFreidoraOculta, txtFreidoraOculto, 0, 1, Me, 1)
            buscarFreidora()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnBuscar_Click")
        End Try
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Dim guardado As Boolean = False
        Try
            ' The non-short-circuit And runs both validators, so both warning messages can appear
            ' in one attempt.
            If validarDiasPedido() And validarPedirLatas() Then
                If ShowMessage.ShowMsg("ESTA SEGURO DE MODIFICAR LA SIGUIENTE INFORMACIÓN DE LA FREIDORA:" & vbNewLine &
                            "TAMAÑO: " & cmbFreidora.SelectedItem() & vbNewLine &
                            "NÚMERO DE LATAS A PEDIR: " & txtPedirLatas.Value & vbNewLine &
                            "DIAS PARA EL PEDIDO: " & txtDiasParaPedir.Value & vbNewLine &
                            "FECHA DEL ULTIMO PEDIDO: " & dtpUltimoPedido.Text & vbNewLine &
                            "FECHA DEL PROXIMO PEDIDO: " & dtpProximoPedido.Text, "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                    ' If txtIdFreidora is empty, CInt throws; the general Catch below only logs
                    ' it, and the user sees no message.
                    guardado = cnx.manipuladorDatos("UPDATE freidoras set tamano='" & cmbFreidora.SelectedItem() & "', numero_latas_pedir=" & txtPedirLatas.Value & ", diasparapedido=" & txtDiasParaPedir.Value & ", fechaUltimoPedido='" & funciones.ConvertirFechaaMysql(dtpUltimoPedido.Value) & "', fechaProximoPedido='" & funciones.ConvertirFechaaMysql(dtpProximoPedido.Value) & "' WHERE id_freidora=" & CInt(txtIdFreidora.Text) & ";", False)
                    If guardado Then
                        ShowMessage.ShowMsg("SE GUARDÓ CORRECTAMENTE LA INFORMACIÓN DE LA FREIDORA.", ShowMsgImage.Confirm)
                        Limpiar()
                    Else
                        ShowMessage.ShowMsg("HUBO UN PROBLEMA AL MOMENTO DE GUARDAR LA INFORMACIÓN DE LA FREIDORA.", ShowMsgImage.Confirm)
                    End If
                End If
            End If
        Catch myerror As MySql.Data.MySqlClient.MySqlException
            ShowMessage.ShowMsg("SURGIO UN PROBLEMA AL AGREGAR LA FREIDORA A LA BASE DE DATOS: " & myerror.Message, ShowMsgImage.Critical)
            cnx.Log(myerror.Message, Name, "TSGuardar_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "TSGuardar_Click")
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Limpiar()
        Me.Close()
    End Sub

    Private Sub txtDiasParaPedir_ValueChanged(sender As Object, e As EventArgs) Handles txtDiasParaPedir.ValueChanged
        If bBuscarProximoPedido2 = False Then
            ' Example: a last order on day 10 with an interval of 7 sets the next order to day 17.
            dtpProximoPedido.Value = dtpUltimoPedido.Value.AddDays(Convert.ToInt32(txtDiasParaPedir.Value))
        Else
            ' Reaching here means a record is loading; both flags are cleared so later user edits
            ' recompute again.
            bBuscarProximoPedido2 = False
            bBuscarProximoPedido = False
        End If
    End Sub

    Private Sub dtpUltimoPedido_ValueChanged(sender As Object, e As EventArgs) Handles dtpUltimoPedido.ValueChanged
        If bBuscarProximoPedido = False Then
            dtpProximoPedido.Value = dtpUltimoPedido.Value.AddDays(Convert.ToInt32(txtDiasParaPedir.Value))
        Else
            bBuscarProximoPedido = False
            bBuscarProximoPedido2 = False
        End If
    End Sub

    Private Sub buscarFreidora()
        Dim myReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            myReader = cnx.consulta("SELECT id_freidora, tamano, numero_latas_pedir, DATE(fechaultimopedido), DATE(fechaProximoPedido), diasparapedido FROM FREIDORAS where status=1 and id_freidora=" & CInt(lblFreidoraOculta.Text) & ";")
            ' HasRows reports whether the query returned a row, so a missing id leads to the "does
            ' not exist" alert.
            myReader.Read()
            If myReader.HasRows Then
                txtIdFreidora.Text = myReader.GetValue(0)
                ' Any size other than CHICA or MEDIANA selects the third entry.
                If myReader.GetValue(1) = "CHICA" Then
                    cmbFreidora.SelectedIndex() = 0
                ElseIf myReader.GetValue(1) = "MEDIANA" Then
                    cmbFreidora.SelectedIndex() = 1
                Else
                    cmbFreidora.SelectedIndex() = 2
                End If
                dtpUltimoPedido.Enabled = True
                txtPedirLatas.Value = CInt(myReader.GetValue(2))
                ' The flags are still False here, so this fires a recalculation with the old
                ' interval; the next line then overwrites it with the stored date.
                dtpUltimoPedido.Value = myReader.GetValue(3)
                dtpProximoPedido.Value = myReader.GetValue(4)
                bBuscarProximoPedido = True
                bBuscarProximoPedido2 = True
                ' If the stored interval equals the current value, no ValueChanged event fires, so
                ' the flags are also cleared explicitly below.
                txtDiasParaPedir.Value = CInt(myReader.GetValue(5))
                bBuscarProximoPedido = False
                bBuscarProximoPedido2 = False
                TSGuardar.Visible = True
            Else
                ShowMessage.ShowMsg("NO EXISTE EL REGISTRO", ShowMsgImage.Alert)
            End If
            myReader.Close()
            cnx.Desconecta()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "buscarFreidora()")
            ' The reader is closed and the connection released only if the reader was opened and
            ' is still open.
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then
                myReader.Close()
                cnx.Desconecta()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object; zero fails the check.
    ''' </summary>
    Public Function validarDiasPedido()
        If txtDiasParaPedir.Value > 0 Then
            Return True
        Else
            ShowMessage.ShowMsg("LOS CAMPO 'DÍAS PARA HACER PEDIDO' DEBE SER MAYOR A 0", ShowMsgImage.Confirm)
            Return False
        End If
    End Function

    Public Function validarPedirLatas()
        If txtPedirLatas.Value > 0 Then
            Return True
        Else
            ShowMessage.ShowMsg("LOS CAMPO 'NÚMERO DE LATAS A PEDIR' DEBE SER MAYOR A 0", ShowMsgImage.Confirm)
            Return False
        End If
    End Function

    Private Sub Limpiar()
        TSGuardar.Visible = False
        lblFreidoraOculta.Text = ""
        txtFreidoraOculto.Text = ""
        txtIdFreidora.Text = ""
        txtIdFreidora.Enabled = False
        txtPedirLatas.Value = 1
        txtPedirLatas.Enabled = False
        ' The interval is reset before the date, so if the date changes, the recomputed next order
        ' becomes today plus 1 day.
        txtDiasParaPedir.Value = 1
        txtDiasParaPedir.Enabled = False
        cmbFreidora.SelectedIndex() = 0
        cmbFreidora.Enabled = False
        dtpUltimoPedido.Value = Now.Date
        dtpUltimoPedido.Enabled = False
    End Sub

End Class
