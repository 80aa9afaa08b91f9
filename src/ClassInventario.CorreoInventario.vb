' Builds an HTML inventory report from a grid and emails it to the addresses stored under
' CORREO_INVENTARIO in configuracionesauditoria. Unless envioInfo is True, it first calls
' ReporteArticulosInventario with the grid, the converted date and IDSucursal, then walks the
' grid's visible columns and rows. It highlights rows with a negative DIFERENCIA, stripes the
' others and appends strPedidoSucursalCorreo output before sending through ClassCorreo.
Imports MySql.Data.MySqlClient
Partial Public Class ClassInventario
    ''' <summary>
    ''' Returns True only after Envia_Correo succeeds. fecha goes unchanged into the heading and
    ''' subject, and is converted only for the report call.
    ''' </summary>
    Public Function correoInventario(fecha As String, grid As DataGridView, Optional envioInfo As Boolean = False) As Boolean
        Dim html As String = ""
        Dim msg As String = ""
        Dim Direcciones As String = ""
        Dim To_correo As String = ""
        Try
            Dim correo As New ClassCorreo
            Direcciones = cnx.DevolverCAMPO("CLassInventario", "select VALOR from configuracionesauditoria where configuracion='CORREO_INVENTARIO'")
            ' Trim makes a whitespace-only setting count as missing, so nothing is built or sent.
            If Trim(Direcciones).Length = 0 Then
                ShowMessage.ShowMsg("NO SE ENCONTRARON DIRECCIONES DE CORREO PARA ENVIAR. " & vbCrLf & "CONTÁCTE A SISTEMAS POR FAVOR", ShowMsgImage.Critical)
                Return False
            End If
            '--PREPARA EL REPORTE EN PDF

            If Not envioInfo Then
                ' With envioInfo True this call is skipped and the grid is read as it already
                ' stands.
                ReporteArticulosInventario(grid, funciones.ConvertirFechaaMysql(fecha), IDSucursal)
            End If
            ' An empty grid returns False without any message to the user.
            If grid.RowCount > 0 Then
                html += "<h1 style=""text-align: center; font-weight:bold;"">Reporte de Inventario de Sucursal " & nSucursalCompleto & " del d&iacute;a " & fecha & " </h1> "
                html += "<table align=""center"" cellpadding=""5"" style=""font-size:12px; border-collapse: collapse; border:0px solid black;"">"
                html += "<tr style=""background-color:#039; color:#FFF; text-transform:uppercase;  text-align:center; font-weight:bold;"">"
                ' Header cells use the same Visible filter as the row loop below, so each value
                ' lines up under its header.
                For i As Integer = 0 To grid.ColumnCount - 1
                    If grid.Columns(i).Visible Then
                        html += "<td>" & grid.Columns(i).HeaderText & "</td>"
                    End If
                Next
                html += "</tr>"
                For R As Integer = 0 To grid.RowCount - 1
                    ' A negative DIFERENCIA marks a shortage and overrides the stripe colour. The
                    ' row's cells find the column in any case (the report's query names it
                    ' diferencia; Mono's grid.Item matches the case). A value that cannot be
                    ' compared with zero throws and ends in the catch.
                    If grid.Rows(R).Cells("DIFERENCIA").Value < 0 Then
                        html += "<tr style=""background-color:red; color:#FFF"">"
                    Else
                        ' The stripe follows the row index, including red rows: R=0 gives #FFC and
                        ' R=1 gives #D2F3F9, whatever colour a neighbour took.
                        If R Mod 2 = 0 Then
                            html += "<tr style=""background-color:#FFC"">"
                        Else
                            html += "<tr style=""background-color:#D2F3F9"">"
                        End If
                    End If

                    For C As Integer = 0 To grid.ColumnCount - 1
                        If grid.Columns(C).Visible Then
                            ' Numeric values are right-aligned, and everything else keeps the
                            ' default alignment.
                            If IsNumeric(grid.Item(C, R).Value) Then
                                html += "<td style=""text-align:right;"">" & grid.Item(C, R).Value & "</td>"
                            Else
                                html += "<td>" & grid.Item(C, R).Value & "</td>"
                            End If
                        End If
                    Next
                    html += "</tr>"
                Next


                html += "</table>"

                html += strPedidoSucursalCorreo(fecha)
                'ahora el envio
                If Not correo.Envia_Correo(html, Direcciones, "Reporte de Inventario de Sucursal " & nSucursalCompleto & " " & fecha) Then
                    ShowMessage.ShowMsg("SURGIO UN PROBLEMA AL INTENTAR MANDAR EL CORREO. DISCULPE LAS MOLESTIAS.", ShowMsgImage.Critical)
                    Return False
                End If


            Else
                Return False
            End If

        Catch ex As Exception
            ' The error is only logged here, and no message is shown to the user.
            cnx.Log(ex.Message, "ClassInventario", "correoInventario")
            Return False
        End Try
        Return True
    End Function

End Class
