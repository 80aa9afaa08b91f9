Imports MySql.Data.MySqlClient

''' <summary>
''' Meter readings (electricity, water, gas) of the branch, saved in `medicion`. A reading taken
''' by 12:00 is the start-of-day one and one from 17:00 the end-of-day one, as
''' ClassVenta.RevisarMedicionesInicio and RevisarMediciones look for them.
''' </summary>
Public Class FormLecturas
    Dim cnx As New ClassConexion()
    Private funciones As New ClassFunciones()

    Private Sub FormLecturas_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtLuz.Text = ""
        txtAgua.Text = ""
        txtGas.Text = ""
        txtLuz.Focus()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' All three readings are required and are checked in order, so the first unparsable box
        ' gets the focus. Zero parses and is accepted, unlike the amount in FormGastos.
        Dim luz, agua, gas As Decimal
        If Not Decimal.TryParse(Trim(txtLuz.Text), luz) Then
            txtLuz.Focus()
            ShowMessage.ShowMsg("CAPTURA LA MEDICIÓN DE LUZ, POR FAVOR.", ShowMsgImage.Alert)
            Exit Sub
        End If
        If Not Decimal.TryParse(Trim(txtAgua.Text), agua) Then
            txtAgua.Focus()
            ShowMessage.ShowMsg("CAPTURA LA MEDICIÓN DE AGUA, POR FAVOR.", ShowMsgImage.Alert)
            Exit Sub
        End If
        If Not Decimal.TryParse(Trim(txtGas.Text), gas) Then
            txtGas.Focus()
            ShowMessage.ShowMsg("CAPTURA LA MEDICIÓN DE GAS, POR FAVOR.", ShowMsgImage.Alert)
            Exit Sub
        End If
        ' guardar returns the new id_medicion, so any value above 0 means the row was written.
        If guardar(luz, agua, gas) > 0 Then
            ShowMessage.ShowMsg("MEDICIONES GUARDADAS CON ÉXITO.", ShowMsgImage.Info)
            Me.Close()
        Else
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL GUARDAR LAS MEDICIONES, INTÉNTELO DE NUEVO.", ShowMsgImage.Critical)
        End If
    End Sub

    ''' <summary>Writes the readings with the current time. Returns the new id_medicion, 0 on error.</summary>
    Public Function guardar(ByVal luz As Decimal, ByVal agua As Decimal, ByVal gas As Decimal) As Integer
        Try
            ' One row holds all three meters. now() takes the database server's clock, and that
            ' time decides whether a reading counts as start-of-day or end-of-day.
            Dim cmd As New MySqlCommand("INSERT INTO medicion SET id_sucursal = @sucursal, luz = @luz, agua = @agua, gas = @gas, " &
                                        " id_usuario = @usuario, id_usuariosucursal = @usuariosuc, fechaalta = now(), status = 1;", cnx.conexion)
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            cmd.Parameters.AddWithValue("@luz", luz)
            cmd.Parameters.AddWithValue("@agua", agua)
            cmd.Parameters.AddWithValue("@gas", gas)
            cmd.Parameters.AddWithValue("@usuario", IDUsuario)
            cmd.Parameters.AddWithValue("@usuariosuc", IDUsuarioSuc)
            cnx.Conecta()
            cmd.ExecuteNonQuery()
            cnx.Desconecta()
            ' LastInsertedId stays on the command after execution, so reading it after Desconecta
            ' still gives the new id.
            Return CInt(cmd.LastInsertedId)
        Catch ex As Exception
            ' On any error the connection is closed and the error logged; 0 tells btnGuardar to
            ' show the failure message.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "guardar")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' One handler serves all three boxes. Casting sender gives the box being typed in, so
    ''' SoloUnPunto checks that box's own text for an existing point.
    ''' </summary>
    Private Sub txtLectura_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLuz.KeyPress, txtAgua.KeyPress, txtGas.KeyPress
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(CType(sender, TextBox).Text), e, True)
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub FormLecturas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
