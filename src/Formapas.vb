Imports WindowsApplication1.ClassConexion
Public Class Formapas
    ''' <summary>
    ''' Must be set before the form is shown, because the load handler appends it to the configured
    ''' folder path and adds ".JPG" to build the map file name.
    ''' </summary>
    Public strColonia As String
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    Private Sub FormMapas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub Formapas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            PictureBox1.Show()

            Dim strFormatoMapas As String
            ' Reads the map folder from the RUTAMAPAS configuration row. The value is joined to
            ' the file name directly, so it must already end with a path separator.
            strFormatoMapas = cnx.DevolverCAMPO(Me.Name, "select valor from configuracionesauditoria where configuracion='RUTAMAPAS' limit 1;")

            ' If either value is blank or only spaces, nothing is loaded and the form stays open
            ' without an image.
            If Trim(strColonia).Length > 0 And Trim(strFormatoMapas).Length > 0 Then
                Try
                    ' For example, a folder "C:\Mapas\" and colonia "Centro" give
                    ' "C:\Mapas\Centro.JPG".
                    strFormatoMapas = strFormatoMapas & strColonia & ".JPG"
                    If System.IO.File.Exists(strFormatoMapas) Then
                        PictureBox1.ImageLocation = strFormatoMapas
                        PictureBox1.Load(strFormatoMapas)
                    Else
                        ShowMessage.ShowMsg("No se encontró el archivo de la colonia. " & ControlChars.NewLine & "Verifique que el nombre se escribió correctamente.", ShowMsgImage.Alert)
                        Me.Close()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, _
                "Se produjo un error, consulte con soporte", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
                    Me.Close()

                End Try
            End If
        Catch ex As Exception
            ' Errors from the configuration query land here, and the form stays open.
            ShowMessage.ShowMsg(ex.Message)
        End Try
    End Sub
End Class
