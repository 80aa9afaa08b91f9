' Builds a sales projection grid for tomorrow's order, for one branch and either a single article
' or all articles. The user picks a branch and then either searches for an article, which fills
' lblID and txtArticulo, or checks the all-articles box. Generating takes a day range from
' DiaspromedioVenta and passes it, with the branch and article id, to getInformacionPedido, whose
' reader fills the grid. lblID is the shared selection state, cleared whenever the branch or the
' checkbox changes.
Imports MySql.Data.MySqlClient


Public Class FormProyeccionVentas
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim ComplementeAutomatico As New ClassComplentosPedido
    Private Sub TSGenerar_Click(sender As Object, e As EventArgs) Handles TSGenerar.Click

        Try

            Dim fecha As Date = Date.Now()
            ' Projection targets the next day: run at any moment, fecha moves forward exactly one
            ' day before being converted for the query.
            fecha = fecha.AddDays(1)
            ' Cleared before validation, so a rejected request still leaves an empty grid rather
            ' than stale results.
            dgvProyeccion.Rows.Clear()
            'VALIDAMOS QUE TODO ESTE EN ORDEN ANTES DE GENERAR EL REPORTE
            If Not chkArticulo.Checked And lblID.Text = "" Then
                ShowMsg("Es necesario seleccionar un articulo o marcar la casilla " & vbCrLf & " 'TODOS LOS ARTICULOS'", ShowMsgImage.Alert)
                Exit Sub
            End If

            'PRIMERO OBTENEMOS EL EL RANGO DE DIAS
            Dim dataRanngo As DataTable = ComplementeAutomatico.DiaspromedioVenta(funciones.ConvertirFechaaMysql(CStr(fecha)))

            Dim dr As MySql.Data.MySqlClient.MySqlDataReader
            'AHORA CON ESE RANGO BUSCAMOS EL PROMEDIO DE VENTA DE LA FECHA DE LA FUTURA PEDIDO
            If lblID.Text <> "" Then
                ' Validation above guarantees that an empty lblID here means all articles was
                ' checked, so the else branch passes an empty filter.
                dr = ComplementeAutomatico.getInformacionPedido(dataRanngo, CInt(ComboArea.SelectedValue), lblID.Text)
            Else
                dr = ComplementeAutomatico.getInformacionPedido(dataRanngo, CInt(ComboArea.SelectedValue), "")
            End If

            'LO RECORREMOS EL READER PARA  LLENAR EL GRID
            If dr.HasRows Then
                'INSERTAMOS LOS DATOS EN EL GRID
                While dr.Read()
                    ' Grid columns take reader ordinals 2, 13, 10 and 8 in that order, so
                    ' reordering the query's columns silently shifts the grid's contents.
                    dgvProyeccion.Rows.Add(dr.GetValue(2), dr.GetValue(13), dr.GetValue(10), dr.GetValue(8))
                End While
            End If
            dr.Close()
            ' Alternating colors is applied only when at least one row was loaded.
            If dgvProyeccion.Rows.Count > 0 Then
                funciones.AlternarColoresGrid(dgvProyeccion)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGenerar_Click")
            ShowMsg("Ocurrio un error al generar el reporte", ShowMsgImage.Critical)
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Dispose()
    End Sub

    Private Sub FormProyeccionVentas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Only branches 16 and 17 are offered, and id_sucursal becomes the SelectedValue that
            ' both the search and the generate step convert with CInt.
            cnx.LlenarCombo("select id_sucursal, nombre from sucursal where id_sucursal in(16,17)", ComboArea, "nombre", "id_sucursal")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormProyeccionVentas_Shown")
            ShowMsg("Ocurrio un error al cargar la información", ShowMsgImage.Critical)
        End Try
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            ' Lists only active inventory rows (STATUS = 1) whose article's line belongs to an
            ' area supplied by the selected branch.
            Dim cadena As String = "SELECT I.ID_ARTICULO AS IDENTIFICADOR,A.NOMBRE, S.NOMBRE AS AREA, LINEA FROM INVENTARIO I " & _
                "INNER JOIN ARTICULO A ON I.ID_ARTICULO = A.ID_ARTICULO " & _
                "INNER JOIN LINEA L ON A.ID_LINEA = L.ID_LINEA " & _
                "INNER JOIN AREA AR ON L.ID_AREA = AR.ID_AREA " & _
                "INNER JOIN SUCURSAL S ON AR.ID_SUCURSALPROVEEDOR = S.ID_SUCURSAL " & _
                "WHERE AR.ID_SUCURSALPROVEEDOR = " & CInt(ComboArea.SelectedValue) & " AND I.STATUS = 1;"
            ClassBusquedas.MuestraArticulo(cnx.DataTable(cadena), lblID, txtArticulo, 0, 1, Me, 3)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnBuscar_Click")
            ShowMsg("Ocurrio un error al mostrar la información", ShowMsgImage.Critical)
        End Try
    End Sub

    Private Sub chkArticulo_CheckedChanged(sender As Object, e As EventArgs) Handles chkArticulo.CheckedChanged
        ' Both states clear the chosen article; checking disables the search, since all articles
        ' replaces any single selection.
        If Not chkArticulo.Checked Then
            btnBuscar.Enabled = True
            txtArticulo.Text = ""
            lblID.Text = ""
        Else
            btnBuscar.Enabled = False
            txtArticulo.Text = ""
            lblID.Text = ""
        End If
    End Sub

    Private Sub ComboArea_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboArea.SelectionChangeCommitted
        ' A new branch invalidates the article, which came from the previous branch's list.
        txtArticulo.Text = ""
        lblID.Text = ""
    End Sub


End Class
