''' <summary>
''' When the form appears, it looks up the manual's location in a stored configuration value and
''' opens it in the embedded browser. If no location is set, it shows a notice and closes. Pressing
''' Escape also closes it.
''' </summary>
Public Class FormManualTecnico
    Private cnx As New ClassConexion
    Private Sub FormManualTecnico_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Dim RutaArchivo As String = ""
        RutaArchivo = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria where configuracion='MANUAL_SUCURSAL';")

        WebBrowser1.Refresh()
        ' Trim makes a value of only spaces count as not set.
        If Trim(RutaArchivo).Length > 0 Then
            WebBrowser1.Navigate(RutaArchivo)

        Else
            ShowMessage.ShowMsg("MANUAL TÉCNICO EN CONSTRUCCIÓN. PROXIMAMENTE.", ShowMsgImage.UnderConstruction)
            Me.Close()
        End If
    End Sub
    Private Sub FormManualTecnico_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
