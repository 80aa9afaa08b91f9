' Loads two on/off settings from the configuracionesauditoria table into pairs of radio buttons
' when the form is shown, and writes them back as 1 or 0 when Save is clicked. The Shown handler
' reads through cnx.consulta, then closes the reader and calls cnx.Desconecta. If that read fails,
' Save is disabled. Save sends two separate updates, so an error in the second can leave the first
' one stored. Escape closes the form through the exit button.
Imports MySql.Data.MySqlClient
Public Class FormConfiguracionesSucursal
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Private Sub TSSalir_Click(sender As System.Object, e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub TSGuardar_Click(sender As System.Object, e As System.EventArgs) Handles TSGuardar.Click
        Try

            ' Only the Yes button stores 1; any other state, including neither button checked,
            ' stores 0.
            If rbEnviarSI.Checked Then
                cnx.manipuladorDatos("update configuracionesauditoria set valor=1 where configuracion='ENVIAR_CORREO_INVENTARIO';", False)
            Else
                cnx.manipuladorDatos("update configuracionesauditoria set valor=0 where configuracion='ENVIAR_CORREO_INVENTARIO';", False)
            End If

            If rbLectorSi.Checked Then
                cnx.manipuladorDatos("update configuracionesauditoria set valor=1 where configuracion='LECTOR_HUELLA';", False)
            Else
                cnx.manipuladorDatos("update configuracionesauditoria set valor=0 where configuracion='LECTOR_HUELLA';", False)
            End If
            ' Reached only when both updates ran without an exception. A failure is logged,
            ' and the user is told that the information may be only partly saved.
            ShowMessage.ShowMsg("SE ACTUALIZÓ CORRECTAMENTE LA INFORMACIÓN", ShowMsgImage.Info)
        Catch ex As Exception

            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
            ShowMessage.ShowMsg("NO SE PUDO GUARDAR TODA LA INFORMACIÓN. ES POSIBLE QUE SE HAYA GUARDADO SOLO UNA PARTE.", ShowMsgImage.Critical)
        End Try

    End Sub

    Private Sub FormConfiguracionesSucursal_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the exit button, so both paths close the form the same way.
        If e.KeyCode = Keys.Escape Then
            TSSalir.PerformClick()
        End If
    End Sub

    Private Sub FormConfiguracionesSucursal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Turned on before reading; the Catch turns it off again if loading fails.
            TSGuardar.Enabled = True
            ' Only the two setting rows are requested; column 0 is the setting name and column 1
            ' is its value.
            Dim readerConf As MySqlDataReader = cnx.consulta("select configuracion,valor from configuracionesauditoria where configuracion='ENVIAR_CORREO_INVENTARIO' or configuracion='LECTOR_HUELLA' ")
            If readerConf.HasRows Then
                While readerConf.Read
                    If readerConf.GetValue(0) IsNot DBNull.Value Then
                        ' Rows whose name matches neither case are ignored.
                        Select Case readerConf.GetValue(0)
                            Case "ENVIAR_CORREO_INVENTARIO"
                                If (readerConf.GetValue(1) IsNot DBNull.Value) Then
                                    ' A value of "1" checks Yes; any other non-null value, such as
                                    ' "0", checks No. A null value changes neither button.
                                    If readerConf.GetValue(1) = "1" Then
                                        rbEnviarSI.Checked = True
                                    Else
                                        rbEnviarNo.Checked = True
                                    End If
                                End If
                            Case "LECTOR_HUELLA"
                                If (readerConf.GetValue(1) IsNot DBNull.Value) Then
                                    If readerConf.GetValue(1) = "1" Then
                                        rbLectorSi.Checked = True
                                    Else
                                        rbLectorNo.Checked = True
                                    End If
                                End If
                        End Select

                    End If
                End While

            End If
            ' The reader is closed before the connection is released.
            readerConf.Close()
            cnx.Desconecta()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormConfiguracionesSucursal_Shown")
            ' With Save disabled, buttons that were never loaded cannot overwrite the stored
            ' values with 0.
            TSGuardar.Enabled = False
            ShowMessage.ShowMsg("NO SE PUDO LEER LA CONFIGURACIÓN. CIERRE Y VUELVA A ABRIR LA VENTANA.", ShowMsgImage.Critical)
        End Try
    End Sub

End Class
