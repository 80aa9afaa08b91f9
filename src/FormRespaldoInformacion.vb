' When shown, copies every pending local SQL statement from the consultasql table (ENVIADO=0,
' LOCAL=1) into two text backup files, one in a per-branch folder under C:\Dropbox and one at the
' root of M:\, and then marks those rows as sent. The grid holds the query result and is what the
' file writer reads. On any exception the error is logged and shown, and the form closes in both
' outcomes.
Imports System.IO

Public Class FormRespaldoInformacion
    Dim cnx As New ClassConexion
    Dim Funciones As New ClassFunciones

    Private Sub FormRespaldoInformacion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Day, month, year and time down to the second, so runs in different seconds get distinct
        ' file names.
        Dim currentDate2 As String = DateTime.Now.ToString("ddMMyy_HHmmss")
        Dim archivoOrigen As String = ""
        Dim archivoDestino As String = ""

        Dim dt As New DataTable()
        Try
            archivoDestino = "M:\"
            archivoOrigen = "C:\Dropbox\" & nombreSuc

            ' Only the local folder is created here; M:\ is not checked.
            If Not Directory.Exists(archivoOrigen) Then
                Directory.CreateDirectory(archivoOrigen)
            End If

            cnx.Bitacora(0, "RESPALDO", "RESPALDO DE INFORMACIÓN MANUAL")

            DataGridView1.DataSource = dt
            dt = DataGridView1.DataSource
            dt.Rows.Clear()

            DataGridView1.DataSource = cnx.DataTable("SELECT ID_CONSULTASQL, CONSULTA, ID_SUCURSAL,ID_SUCURSALENVIAR FROM consultasql WHERE ENVIADO=0 AND LOCAL=1 ORDER BY ID_CONSULTASQL ASC")

            If DataGridView1.RowCount > 0 Then

                'RESPALDO EN ARCHIVOS TEXTO PURO
                If Not (Funciones.RespaldoInformacionSqlconsulta(DataGridView1, archivoOrigen & "\ConsultaSql-" & nombreSuc & "-" & currentDate2) And
                        Funciones.RespaldoInformacionSqlconsulta(DataGridView1, archivoDestino & "ConsultaSql-" & nombreSuc & "-" & currentDate2)) Then
                    ' And, unlike AndAlso, runs both writes even when the first fails; the error
                    ' is raised if either returns False.
                    Throw New IOException("NO SE PUDO ESCRIBIR EL ARCHIVO DE RESPALDO.")
                End If

                ' Rows are marked only after both files were written; if one update throws, the
                ' rows after it keep ENVIADO=0.
                For i As Integer = 0 To DataGridView1.RowCount - 1
                    cnx.manipuladorDatos("UPDATE consultasql set ENVIADO=1,FECHAENVIADO=NOW(),tabla='RESPALDO MANUAL' where ID_CONSULTASQL=" & DataGridView1.Item(0, i).Value.ToString & ";", False)
                Next
            End If
            ' Also reached when no rows were pending and no file was written.
            ShowMessage.ShowMsg("SE REALIZÓ EL RESPALDO CORRECTAMENTE", ShowMsgImage.Info)

            Me.Close()

        Catch ex As Exception
            ' Errors are logged and shown to the user, then the form is closed.
            cnx.Log(ex.Message(), Me.Name, "FormRespaldoInformacion_Shown")
            ShowMessage.ShowMsg("NO SE PUDO REALIZAR EL RESPALDO: " & ex.Message, ShowMsgImage.Alert)
            Me.Close()
        End Try
    End Sub

End Class
