''' <summary>
''' Registers points cards in the tarjetapuntos table. On load the form prepares its controls and
''' shows the ID from ultimo_id, with a balance of zero. Alta validates the inputs, asks for
''' confirmation and checks that the card number is not already stored. It then inserts the card
''' with the current server time, the branch and the customer name, and reloads the ID. Guardar and
''' Baja act on the record whose ID is shown in txtID. Database exceptions are logged with the form
''' name and routine instead of being shown.
''' </summary>
Public Class FormAltaTarjetaPuntos
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    Private Sub FormAltaTarjetaPuntos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MostrarID()
    End Sub

    Private Sub MostrarID()
        Try
            funciones.RecorrerControles(Me, False)
            ' This text is the key that Guardar and Baja use in their WHERE clauses.
            txtID.Text = cnx.ultimo_id("tarjetapuntos", "lannenex")
            ' New cards start with a displayed balance of zero, but the INSERT in Alta does not
            ' write this field.
            txtSaldo.Text = 0
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarID()")
        End Try
    End Sub

    Private Function EscaparTexto(ByVal valor As String) As String
        ' Backslashes and single quotes are doubled before the text goes into a quoted SQL
        ' literal, so O'Neil\ becomes O''Neil\\.
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero.KeyPress
        ' Keystrokes pass through two helpers in turn, and the second receives the current text so
        ' it can judge the key against what is already typed.
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(txtNumero.Text, e, False)
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub TSAlta_Click(sender As Object, e As EventArgs) Handles TSAlta.Click
        Alta()
    End Sub

    Private Sub Alta()
        Try
            funciones.RecorrerControles(Me, True)
            ' When validar is set after checking the controls, it is reset to False so the next
            ' attempt starts fresh, and nothing is saved.
            If validar Then
                validar = False
                Exit Sub
            End If

            ' Only Ok continues, and Cancel leaves the form unchanged.
            Select Case funciones.MensajeRespuesta("¿Desea guardar la tarjeta de puntos?")
                Case MsgBoxResult.Ok
                    ' A true result from devolverRegistro means the number already exists, so the
                    ' user gets a message instead of an insert.
                    If Not cnx.devolverRegistro(Me.Name, "select NUMERO from tarjetapuntos where NUMERO='" & EscaparTexto(txtNumero.Text) & "';") Then
                        ' This uses MySQL's INSERT ... SET form. IDSucursal is concatenated
                        ' without quotes, so it must hold a numeric value.
                        cnx.manipuladorDatos(" INSERT INTO tarjetapuntos" & _
                                              " SET NUMERO = '" & EscaparTexto(txtNumero.Text) & "'," & _
                                              "  FECHAALTA = NOW(), ID_SUCURSAL = " & IDSucursal & ", " & _
                                              " NOMBRE = '" & EscaparTexto(txtCliente.Text) & "'" & _
                                              "  ;", False)
                        ' Limpiar only calls MostrarID, which resets the controls and shows the
                        ' next ID.
                        Limpiar()
                    Else
                        funciones.Mensaje("La tarjeta ya existe.", 1)
                    End If
                Case MsgBoxResult.Cancel
            End Select

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message(), Me.Name, "Alta()")
        End Try
    End Sub

    Private Sub Limpiar()
        MostrarID()
    End Sub

    Private Sub Guardar()
        Try
            funciones.RecorrerControles(Me, True)
            If validar Then
                validar = False
                Exit Sub
            End If
            ' An update changes only NOMBRE and ACTUALIZACION. The card number stays as it is.
            Select Case funciones.MensajeRespuesta("¿Desea actualizar el registro?")
                Case MsgBoxResult.Ok
                    cnx.manipuladorDatos(" UPDATE tarjetapuntos" & _
                                         " SET ACTUALIZACION = NOW(), NOMBRE = '" & EscaparTexto(txtCliente.Text) & "'" & _
                                         "  WHERE ID_TARJETAPUNTOS = " & txtID.Text & "  ;", False)
                Case MsgBoxResult.Cancel

            End Select
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "Guardar")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Guardar")
        End Try
    End Sub

    Private Sub Baja()
        Try

            ' Deactivation sets STATUS to 0 and keeps the row.
            If funciones.MensajeRespuesta("¿Desea dar de baja la tarjeta de puntos?") = MsgBoxResult.Ok Then
                cnx.manipuladorDatos("UPDATE tarjetapuntos SET " & _
                                      " STATUS = 0, " & _
                                      " ACTUALIZACION = NOW()" & _
                                      " WHERE ID_TARJETAPUNTOS = " & txtID.Text & ";", False)
            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "Baja")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Baja")
        End Try
    End Sub

    ''' <summary>
    ''' False is insert mode, with only Alta visible. True hides Alta and shows Guardar and
    ''' Eliminar.
    ''' </summary>
    Private Sub MostrarBotones(Optional ByVal Mostrar As Boolean = False)
        Try
            TSAlta.Visible = Not Mostrar
            TSGuardar.Visible = Mostrar
            TSEliminar.Visible = Mostrar
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarBotones")
        End Try

    End Sub

    Private Sub FormAltaTarjetaPuntos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after Load, so the form always opens in insert mode.
        MostrarBotones(False)
    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        Limpiar()
    End Sub

    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        Try
            ' txtCliente, passed to the search here, is the field that Alta and Guardar write into
            ' NOMBRE.
            ClassBusquedas.MuestraCliente(cnx.DataTable("SELECT ID_CLIENTE as NUM,CLI.NOMBRE,TELEFONO,APELLIDO,CALLE,NUMERO, CO.NOMBRE AS COLONIA " & _
                                                        " FROM lannenex.cliente CLI " & _
                                                        " INNER JOIN COLONIA CO ON (CLI.ID_COLONIA = CO.ID_COLONIA)"), _
                                                        lblIDCliente, txtCliente, 0, 1, Me, 5)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "btnBuscarCliente_Click")

        End Try
    End Sub

    Private Sub btnBuscarTelefono_Click(sender As Object, e As EventArgs) Handles btnBuscarTelefono.Click

    End Sub

End Class
