''' <summary>
''' Lists the current branch's active inventory movements whose type is flagged as transfer,
''' purchase, shrinkage, internal purchase or production, either for today or for a chosen date
''' range, and shows the articles of a selected movement in a popup grid. The Shown handler creates
''' mClassDetalles, which mostrarDetalles later fills and displays, so details depend on the form
''' having been shown. Movimientos builds the query and binds gridMovimientos, and the search button
''' triggers it with the range filter. The Enter key or a click in a DETALLES column opens the
''' details. Errors are passed to cnx.Log instead of being raised.
''' </summary>
Public Class FormReporteMovInventario
    Public Funciones As New ClassFunciones
    Dim cnx As New ClassConexion
    Private Sub FormReporteMovInventario_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The popup is bound to txtDetalles and DataGridDetalles here, and mostrarDetalles relies
        ' on this object existing.
        mClassDetalles = New BusquedaGrid
        With mClassDetalles
            .Iniciar(txtDetalles, DataGridDetalles)
            .AltoLista = 250
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 0
        End With
    End Sub
    ''' <summary>
    ''' With boton True, rows are limited to fechaalta dates from fecha1 to fecha2 inclusive. With
    ''' the default False, they are limited to the database server's current date.
    ''' </summary>
    Private Sub Movimientos(Optional boton As Boolean = False)
        Dim busqueda As String = ""
        Dim tipomovimiento As String = ""
        Try
            If boton Then
                busqueda = " and date(im.fechaalta) between '" & Funciones.ConvertirFechaaMysql(fecha1.Value) & "' and '" & Funciones.ConvertirFechaaMysql(fecha2.Value) & "'"
            Else
                busqueda = " and date(im.fechaalta)=date(now()) "
            End If
            ' group_concat returns one comma-separated id string, for example "1,3,7", which is
            ' placed directly inside the IN clause below.
            tipomovimiento = cnx.DevolverCAMPO(Me.Name, "select group_concat(id_tipomovimientoinventario) from tipomovimientoinventario where (traspaso=1 or compra=1 or merma=1 or comprainterna=1 or produccion=1) and status=1;")
            ' An empty list would make "in ()" invalid SQL, so the query is skipped and the grid
            ' is emptied.
            If Trim(tipomovimiento).Length > 0 Then
                ' SUCURSAL holds the counterpart branch's name only for VENTAINTERNA and
                ' COMPRAINTERNA rows, looked up through their own tables, and is empty otherwise.
                ' IDMOVIMIENTO must stay the first column because mostrarDetalles reads column 0.
                gridMovimientos.DataSource = cnx.DataTable("select im.id_inventariomovimiento as IDMOVIMIENTO," _
         & "tm.tipo, " _
         & " if(im.tabla is null, '', " _
         & "  case   WHEN  im.tabla = 'VENTAINTERNA' THEN   (select nombre from sucursal s inner join ventainterna vi on (vi.id_sucursalventa = s.id_sucursal)   where id_ventainterna = im.id_tabla and vi.id_sucursal = im.id_sucursal )   WHEN im.tabla = 'COMPRAINTERNA' THEN  (select nombre from sucursal s inner join comprainterna ci on (ci.id_ventainternasucursal = s.id_sucursal)   where id_comprainterna = im.id_tabla and ci.id_sucursal = im.id_sucursal )  Else ''  END) as SUCURSAL," _
         & " date_format(im.fechaalta,'%d-%m-%Y') as FECHA " _
         & " from inventariomovimiento im " _
         & " inner join tipomovimientoinventario tm on (tm.id_tipomovimientoinventario = im.id_tipomovimientoinventario) " _
         & " where im.status = 1 " _
         & " and im.ID_TIPOMOVIMIENTOINVENTARIO in (" & tipomovimiento & ")" _
         & " and im.id_sucursal='" & IDSucursal & "'" & busqueda & " order by im.id_inventariomovimiento;")
            Else
                gridMovimientos.DataSource = Nothing
            End If
            With gridMovimientos
                ' The alternating row colours are applied only when the query returned rows.
                If .RowCount > 0 Then
                    .RowsDefaultCellStyle.BackColor = Color.LightBlue
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                End If
            End With
            gridMovimientos.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Movimientos()")
        End Try
    End Sub
    Private Sub gridMovimientos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridMovimientos.CellClick
        Try
            If gridMovimientos.Rows.Count > 0 Then
                ' Only a column named DETALLES reacts to a click; every other column is ignored.
                Select Case gridMovimientos.Columns(e.ColumnIndex).Name
                    Case "DETALLES"
                        mostrarDetalles()
                    Case Else

                End Select
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridMovimientos_CellClick")
        End Try
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Movimientos(True)
        gridMovimientos.Focus()
    End Sub
    Private Sub FormReporteMovInventario_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub gridMovimientos_KeyDown(sender As Object, e As KeyEventArgs) Handles gridMovimientos.KeyDown
        If e.KeyValue = Keys.Enter Then
            If gridMovimientos.Rows.Count > 0 Then
                mostrarDetalles()
            End If
            ' Suppressing the key stops the grid's default Enter handling, which would move the
            ' selection to the next row.
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub mostrarDetalles()
        Dim idnota As String = ""
        Try
            ' The movement id comes from column 0 of the current row; if there is no current row
            ' this throws, and the error is logged below.
            idnota = gridMovimientos.Item(0, gridMovimientos.CurrentRow.Index).Value
            With mClassDetalles
                ' Lines are restricted to the chosen movement, the current branch and status 1,
                ' and the result is loaded into the popup's grid before it is displayed.
                .LlenarGrid(cnx.DataTable("select a.nombre as ARTICULOS, imd.cantidad as CANTIDAD from inventariomovimientodetalle imd " _
                            & " inner join articulo a on (a.id_articulo = imd.id_articulo) " _
                            & " where imd.id_inventariomovimiento = '" & idnota & "'" _
                            & "  and imd.id_inventariomovimientosucursal='" & IDSucursal & "' and imd.status=1;"))
                With .m_DataGridView
                    .BackgroundColor = Color.White
                    .Columns(0).MinimumWidth = 250
                End With
                ' The popup is shown first and then centred through its container form.
                .showList()
                Funciones.Centrar(.m_frm_Container)
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridMovimientos_CellClick")
        End Try

    End Sub
    ''' <summary>
    ''' This stays Nothing until the Shown handler assigns it.
    ''' </summary>
    Private WithEvents mClassDetalles As BusquedaGrid
End Class
