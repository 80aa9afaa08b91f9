' Keeps the branch's fryer records in the freidoras table: it adds them, edits them, marks them
' deleted, and loads one picked from a search list. The add and save handlers validate both
' numeric fields, ask for confirmation, write through cnx, and then call Limpiar to return the
' form to insert mode. A search fills the form through buscarFreidora, which switches to edit mode
' by hiding the insert button and showing save and delete. Two flags are shared by buscarFreidora
' and both ValueChanged handlers. They keep the next-order date equal to the last-order date plus
' the days field, except while a stored record is being shown.
Imports MySql.Data.MySqlClient
Public Class FormFreidoras

    Private cnx As ClassConexion
    Private funciones As ClassFunciones

    ''' <summary>
    ''' While these flags are True, a change to the days field or the last-order date leaves
    ''' dtpProximoPedido alone, so a loaded stored date survives. Whichever handler sees a flag set
    ''' clears both flags.
    ''' </summary>
    Private bBuscarProximoPedido As Boolean = False
    Private bBuscarProximoPedido2 As Boolean = False

    Private Sub FormFreidoras_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' cnx and funciones are created only here, so every other handler relies on the form
        ' having been shown first.
        cnx = New ClassConexion()
        funciones = New ClassFunciones()

        cmbFreidora.Focus()
        cmbFreidora.SelectedIndex = 0
        txtIdFreidora.Text = ""
    End Sub

    Private Sub TSInsertar_Click(sender As Object, e As EventArgs) Handles TSInsertar.Click
        Try
            ' And, not AndAlso, runs both validators, so both warnings can appear at once.
            If validarDiasPedido() And validarPedirLatas() Then
                Dim resp = ShowMessage.ShowMsg("ESTA SEGURO DE AGREGAR LA SIGUIENTE INFORMACIÓN DE LA FREIDORA:" & vbCrLf &
                                              "TAMAÑO: " & cmbFreidora.SelectedItem & vbCrLf &
                                              "NÚMERO DE LATAS A PEDIR: " & txtPedirLatas.Value & vbCrLf &
                                              "DIAS PARA EL PEDIDO: " & txtDiasParaPedir.Value & vbCrLf &
                                              "FECHA DEL ULTIMO PEDIDO: " & dtpUltimoPedido.Text & vbCrLf &
                                              "FECHA DEL PROXIMO PEDIDO: " & dtpProximoPedido.Text, "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes
                If resp Then

                    'Agregamos la freidora
                    Dim op = cnx.manipuladorDatos("INSERT INTO freidoras (id_sucursal, tamano, numero_latas_pedir, fechaUltimoPedido, fechaProximoPedido, status, diasparapedido, id_sucursalactualiza) values(" & IDSucursal & ", '" & cmbFreidora.SelectedItem & "', " & txtPedirLatas.Text & ",'" & funciones.ConvertirFechaaMysql(dtpUltimoPedido.Value) & "','" & funciones.ConvertirFechaaMysql(dtpProximoPedido.Value) & "',1," & txtDiasParaPedir.Text & ",1);", True)
                    ' Any result other than -1 counts as success. The new row gets status 1, the
                    ' current IDSucursal and id_sucursalactualiza 1.
                    If op <> -1 Then
                        ShowMessage.ShowMsg("SE AGREGO CORRECTAMENTE LA INFORMACIÓN DE LA FREIDORA", ShowMsgImage.Confirm)
                        Limpiar()
                    Else
                        ShowMessage.ShowMsg("HUBO UN ERROR AL AGREGAR LA INFORMACIÓN DE LA FREIDORA", ShowMsgImage.Confirm)
                    End If


                End If
            End If
        Catch ex As MySqlException
            ShowMessage.ShowMsg("SURGIO UN PROBLEMA AL AGREGAR LA FREIDORA A LA BASE DE DATOS: " + ex.Message, ShowMsgImage.Critical)
            cnx.Log(ex.Message, Me.Name, "TSInsertar_Click")
        Catch ex2 As Exception
            ' Errors other than MySqlException are only logged, so the user sees no message.
            cnx.Log(ex2.Message, Me.Name, "TSInsertar_Click")
        End Try
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            ' Only fryers with status 1 are offered, so soft-deleted ones cannot be picked.
            Dim freidoras = cnx.DataTable("SELECT id_freidora, tamano FROM FREIDORAS where status=1;")
            Call ClassBusquedas.MuestraArticulo(freidoras, lblFreidoraOculta, txtFreidoraOculto, 0, 1, Me, 1)
            ' buscarFreidora reads the chosen id from lblFreidoraOculta, the label handed to
            ' MuestraArticulo just above.
            buscarFreidora()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnBuscar_Click")
        End Try
    End Sub


    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Dim op As Boolean = False
        Try
            If validarDiasPedido() And validarPedirLatas() Then
                Dim resp = ShowMessage.ShowMsg("ESTA SEGURO DE MODIFICAR LA SIGUIENTE INFORMACIÓN DE LA FREIDORA:" & vbCrLf &
                                              "TAMAÑO: " & cmbFreidora.SelectedItem & vbCrLf &
                                              "NÚMERO DE LATAS A PEDIR: " & txtPedirLatas.Value & vbCrLf &
                                              "DIAS PARA EL PEDIDO: " & txtDiasParaPedir.Value & vbCrLf &
                                              "FECHA DEL ULTIMO PEDIDO: " & dtpUltimoPedido.Text & vbCrLf &
                                              "FECHA DEL PROXIMO PEDIDO: " & dtpProximoPedido.Text, "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes
                If resp Then

                    ' The row is chosen by txtIdFreidora, which only buscarFreidora fills. If it
                    ' is empty, CInt throws, and the general catch just logs the error.
                    op = cnx.manipuladorDatos("UPDATE freidoras set tamano='" & cmbFreidora.SelectedItem & "', numero_latas_pedir=" & txtPedirLatas.Value & ", diasparapedido=" & txtDiasParaPedir.Value & ", fechaUltimoPedido='" & funciones.ConvertirFechaaMysql(dtpUltimoPedido.Value) & "', fechaProximoPedido='" & funciones.ConvertirFechaaMysql(dtpProximoPedido.Value) & "' WHERE id_freidora=" & CInt(txtIdFreidora.Text) & ";", False)
                    If op Then
                        ShowMessage.ShowMsg("SE GUARDÓ CORRECTAMENTE LA INFORMACIÓN DE LA FREIDORA.", ShowMsgImage.Confirm)
                        Limpiar()
                    Else
                        ShowMessage.ShowMsg("HUBO UN PROBLEMA AL MOMENTO DE GUARDAR LA INFORMACIÓN DE LA FREIDORA.", ShowMsgImage.Confirm)
                    End If

                End If
            End If
        Catch ex As MySqlException
            ShowMessage.ShowMsg("SURGIO UN PROBLEMA AL AGREGAR LA FREIDORA A LA BASE DE DATOS: " + ex.Message, ShowMsgImage.Critical)
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        Catch ex2 As Exception
            cnx.Log(ex2.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub

    Private Sub TSEliminar_Click(sender As Object, e As EventArgs) Handles TSEliminar.Click
        Dim op As Boolean = False
        Try

            Dim resp = ShowMessage.ShowMsg("ESTAS SEGURO DE QUERER ELIMINAR LA FREIDORA " & cmbFreidora.SelectedItem, "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes
            If resp Then

                ' Deletion only sets status to 0. The row stays, and the status=1 filters in the
                ' searches hide it.
                op = cnx.manipuladorDatos("UPDATE freidoras set status=0 WHERE id_freidora=" & CInt(txtIdFreidora.Text) & ";", False)
                If op Then
                    ShowMessage.ShowMsg("SE ELIMINO CORRECTAMENTE LA FREIDORA " & cmbFreidora.SelectedItem, ShowMsgImage.Confirm)
                    Limpiar()
                Else
                    ShowMessage.ShowMsg("HUBO UN PROBLEMA AL MOMENTO DE ELIMINAR LA FREIDORA " & cmbFreidora.SelectedItem, ShowMsgImage.Confirm)
                End If

            End If

        Catch ex As MySqlException
            ShowMessage.ShowMsg("SURGIO UN PROBLEMA AL AGREGAR LA FREIDORA A LA BASE DE DATOS: " + ex.Message, ShowMsgImage.Critical)
            cnx.Log(ex.Message, Me.Name, "TSEliminar_Click")
        Catch ex2 As Exception
            cnx.Log(ex2.Message, Me.Name, "TSEliminar_Click")
        End Try
    End Sub


    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Call Limpiar()
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        ' Limpiar runs before Close so the form reopens in insert mode if the same instance is
        ' shown again.
        Call Limpiar()
        Close()
    End Sub


    Private Sub dtpUltimoPedido_ValueChanged(sender As Object, e As EventArgs) Handles dtpUltimoPedido.ValueChanged
        If Not bBuscarProximoPedido2 Then
            ' Example: last order on day D with 7 days to order gives a next order on D+7.
            dtpProximoPedido.Value = dtpUltimoPedido.Value.AddDays(Convert.ToInt32(txtDiasParaPedir.Value))
        Else
            ' This branch runs only while buscarFreidora is loading. It consumes the flags so
            ' later edits recompute again.
            bBuscarProximoPedido2 = False
            bBuscarProximoPedido = False
        End If
    End Sub

    Private Sub txtDiasParaPedir_ValueChanged(sender As Object, e As EventArgs) Handles txtDiasParaPedir.ValueChanged
        If Not bBuscarProximoPedido Then
            ' Same rule as the last-order handler: changing the days from 7 to 10 moves the next
            ' order from D+7 to D+10.
            dtpProximoPedido.Value = dtpUltimoPedido.Value.AddDays(Convert.ToInt32(txtDiasParaPedir.Value))
        Else
            bBuscarProximoPedido = False
            bBuscarProximoPedido2 = False
        End If

    End Sub


    Private Sub buscarFreidora()
        Try
            Dim mdr As MySqlDataReader
            ' If lblFreidoraOculta is empty or not numeric, CInt throws, and the catch below only
            ' logs the error.
            mdr = cnx.consulta("SELECT id_freidora, tamano, numero_latas_pedir, DATE(fechaultimopedido), DATE(fechaProximoPedido), diasparapedido FROM FREIDORAS where status=1 and id_freidora=" & CInt(lblFreidoraOculta.Text) & ";")
            mdr.Read()
            If mdr.HasRows Then
                txtIdFreidora.Text = mdr.GetValue(0)
                ' "CHICA" maps to index 0 and "MEDIANA" to 1. Any other stored size falls to index
                ' 2.
                If mdr.GetValue(1) = "CHICA" Then
                    cmbFreidora.SelectedIndex = 0
                ElseIf mdr.GetValue(1) = "MEDIANA" Then
                    cmbFreidora.SelectedIndex = 1
                Else
                    cmbFreidora.SelectedIndex = 2
                End If
                txtPedirLatas.Value = CInt(mdr.GetValue(2))
                ' Setting the last-order date fires its handler while the flags are False, which
                ' recomputes the next date. The line after overwrites that with the stored value.
                dtpUltimoPedido.Value = mdr.GetValue(3)
                dtpProximoPedido.Value = mdr.GetValue(4)
                ' The flags are raised only around the days assignment, so its handler keeps the
                ' stored next date instead of recomputing it.
                bBuscarProximoPedido = True
                bBuscarProximoPedido2 = True
                txtDiasParaPedir.Value = CInt(mdr.GetValue(5))
                ' The flags are cleared again here because ValueChanged does not fire when the
                ' days value is unchanged, and a flag left True would block the next user edit.
                bBuscarProximoPedido = False
                bBuscarProximoPedido2 = False

                ' Edit mode: save and delete need txtIdFreidora, which is now filled.
                TSInsertar.Visible = False
                TSGuardar.Visible = True
                TSEliminar.Visible = True
            Else
                ShowMessage.ShowMsg("NO EXISTE EL REGISTRO", ShowMsgImage.Alert)
            End If
            mdr.Close()
            cnx.Desconecta()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "buscarFreidora()")
        End Try
    End Sub

    ''' <summary>
    ''' Returns to insert mode with defaults. The days field is set before the date, so both
    ''' handlers recompute from 1 day, and the next order ends up as tomorrow.
    ''' </summary>
    Private Sub Limpiar()
        TSInsertar.Visible = True
        TSGuardar.Visible = False
        TSEliminar.Visible = False

        lblFreidoraOculta.Text = ""
        txtFreidoraOculto.Text = ""
        txtIdFreidora.Text = ""
        txtPedirLatas.Value = 1
        txtDiasParaPedir.Value = 1

        cmbFreidora.SelectedIndex = 0
        dtpUltimoPedido.Value = Now.Date

    End Sub

    ''' <summary>
    ''' Returns True only when the days field is above 0. Otherwise it warns the user and returns
    ''' False, which stops the add or save.
    ''' </summary>
    Function validarDiasPedido()
        If (txtDiasParaPedir.Value > 0) Then
            Return True
        Else
            ShowMessage.ShowMsg("LOS CAMPO 'DÍAS PARA HACER PEDIDO' DEBE SER MAYOR A 0", ShowMsgImage.Confirm)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same check for the can count. An add or save needs both validators to return True.
    ''' </summary>
    Function validarPedirLatas()
        If (txtPedirLatas.Value > 0) Then
            Return True
        Else
            ShowMessage.ShowMsg("LOS CAMPO 'NÚMERO DE LATAS A PEDIR' DEBE SER MAYOR A 0", ShowMsgImage.Confirm)
            Return False
        End If
    End Function

End Class
