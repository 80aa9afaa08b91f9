' Shows, for one article in the current branch, every inventory movement between two dates with a
' running stock balance. The user picks the article through the search button or by typing in the
' name box, which fills the BusquedaGrid dropdown; the selected id is kept in lblIDArticulo. The
' search button then calls MostrarMovimiento, which takes an opening stock from physical counts
' and walks the movement rows, adding entries and subtracting exits. When Busqueda is True, the
' next text change skips the article search, and the flag then goes back to False. The filled grid
' can be exported to Excel.
Imports MySql.Data.MySqlClient
Public Class FormMovimientoArticulosSucursal
    ''' <summary>
    ''' Shared helper used for every query, for closing the connection after the movement reader,
    ''' and for logging errors.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim perfil As New ClassPerfiles
    ''' <summary>
    ''' Links txtNombreArticulo to DataGridBusquedaCodigo as a type-ahead list; it is created in the
    ''' Load handler, and txtNombreArticulo_TextChanged relies on it existing.
    ''' </summary>
    Dim WithEvents mClassArticulo As BusquedaGrid
    Public Busqueda As Boolean = False
    Private Sub FormMovimientosArticulo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mClassArticulo = New BusquedaGrid()
        With mClassArticulo
            .Iniciar(txtNombreArticulo, DataGridBusquedaCodigo)
            .AltoLista = 400
            ' Column 1 is NOMBRE in the type-ahead query, where ID is column 0.
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 2
        End With
    End Sub

    Private Sub btnBusquedaArticulo_Click(sender As Object, e As EventArgs) Handles btnBusquedaArticulo.Click
        'Busqueda de articulo en Cadena de Sucursales
        Try
            ' Lists each article with active inventory in the current branch; GROUP BY keeps one
            ' row per article even when it has several inventory rows.
            Dim sqlArticulo As String = "select   i.id_articulo as NUM, NOMBRE,  " & _
                "  u.UNIDAD  from  articulo a  inner join  inventario i on  (a.id_articulo = i.id_articulo) " & _
                "   left join unidad u on (u.id_unidad = a.id_unidad)  where i.status = 1 and  i.id_sucursal='" & IDSucursal & "' group by i.id_articulo;"
            ' Columns 0 and 1 of this result are NUM and NOMBRE, which go to the id label and the
            ' name box.
            ClassBusquedas.MuestraArticulo(cnx.DataTable(sqlArticulo), lblIDArticulo, txtNombreArticulo, 0, 1, Me, 5)
        Catch ex As Exception
            ' Failures are only logged, so the user sees no message.
            cnx.Log(ex.Message, Me.Name, "btnBusquedaArticulo_Click")
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Needs an article id in lblIDArticulo and reads the dates from DateInicio and DateFinal. Each
    ''' grid row shows the stock after that movement.
    ''' </summary>
    Public Sub MostrarMovimiento()
        Dim conectSource As MySqlDataReader = Nothing
        Dim inventario As Double = 0
        Dim saldo As Double = 0
        Dim entradas As Double = 0
        Dim salidas As Double = 0
        Dim sql As String
        Dim sqlfecha1 As String
        Dim sqlfecha2 As String
        Try
            ' Cleared first so that repeated searches replace the rows instead of appending to
            ' them.
            Me.DataGridMovimientoArticulo.Rows.Clear()

            ' With no article selected, nothing is queried and the user is asked to choose one.
            If lblIDArticulo.Text.Length > 0 Then
                'CALCULAR INVENTARIO INICIAL
                sqlfecha1 = funciones.ConvertirFechaaMysql(DateInicio.Text)
                'APARTIR DE ESTA FECHA CALCULARA EL SALDO
                sqlfecha2 = funciones.ConvertirFechaaMysql(DateFinal.Text)
                ' Opening stock is the sum of active physical counts dated the day before the
                ' start date; if there is none, the sum from two days before; otherwise 0. For
                ' example, a start on the 10th uses counts from the 9th, then the 8th. Fractional
                ' sums keep 3 decimals and whole sums are shown without decimals.
                txtInicial.Text = cnx.DevolverCAMPO(Me.Name, "select ifnull((select " & _
                                                    " if(MOD(sum(fisico),1) > 0,truncate(sum(fisico),3),truncate(sum(fisico),0))" & _
                                                    " from inventariofisico where id_sucursal='" & IDSucursal & "' and id_articulo='" & Trim(lblIDArticulo.Text) & "' and date(fechaalta)" & _
                                                    " =DATE_ADD(date('" & sqlfecha1 & "'),INTERVAL -1 day) and status=1 ), ifnull((select" & _
                                                    " if(MOD(sum(fisico),1) > 0,truncate(sum(fisico),3),truncate(sum(fisico),0)) " & _
                                                    " from inventariofisico where id_sucursal='" & IDSucursal & "' and id_articulo='" & Trim(lblIDArticulo.Text) & "' and date(fechaalta)" & _
                                                    " =DATE_ADD(date('" & sqlfecha1 & "'),INTERVAL -2 day) and status=1),0)) as inicial ")

                ' Entries are operation type 1, or type 0 with produccion=1 and conversion=0.
                ' Exits are type 2, or type 0 with produccion=0 (either conversion value). Other
                ' combinations give NULL in both columns. The range runs up to, but not including,
                ' midnight after the end date. Rows are ordered by date.
                sql = "select ifnull(im.id_tabla,im.id_inventariomovimiento ) as folio ,im.fechaalta  as fecha,a.nombre as articulo, case when tm.tipooperacion = 1 then if(MOD(imd.cantidad,1) > 0,truncate(imd.cantidad,3),truncate(imd.cantidad,0)) when tm.tipooperacion=0 and imd.produccion = 1  and imd.conversion = 0 then if(MOD(imd.cantidad,1) > 0,truncate(imd.cantidad,3),truncate(imd.cantidad,0)) else null end as entradas, case when tm.tipooperacion = 2 then if(MOD(imd.cantidad,1) > 0,truncate(imd.cantidad,3),truncate(imd.cantidad,0)) when tm.tipooperacion=0 and imd.produccion = 0  and imd.conversion = 1 then " & _
                              " if(MOD(imd.cantidad,1) > 0,truncate(imd.cantidad,3),truncate(imd.cantidad,0)) when tm.tipooperacion=0 and imd.produccion = 0 and imd.conversion = 0 then if(MOD(imd.cantidad,1) > 0,truncate(imd.cantidad,3),truncate(imd.cantidad,0)) else null end as salidas, null as saldos, tm.tipo as tipomovimiento , if(im.tabla is null, '',   case  WHEN  im.tabla = 'VENTAINTERNA' THEN   (select nombre from sucursal s inner join ventainterna vi on (vi.id_sucursalventa = s.id_sucursal)  where id_ventainterna = im.id_tabla and vi.id_sucursal = im.id_sucursal )   WHEN im.tabla = 'COMPRAINTERNA' or im.tabla = 'COMPRA' THEN  (select nombre from sucursal s inner join comprainterna ci on (ci.id_ventainternasucursal = s.id_sucursal) where id_comprainterna = im.id_tabla and ci.id_sucursal = im.id_sucursal )  Else ''  END) as sucursal" & _
                              " from inventariomovimientodetalle imd inner join  inventariomovimiento im on imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_sucursal = im.id_sucursal" & _
                              " inner join tipomovimientoinventario tm on im.id_tipomovimientoinventario = tm.id_tipomovimientoinventario" & _
                              " inner join articulo a on (a.id_articulo = imd.id_articulo) inner join sucursal s on(imd.ID_INVENTARIOMOVIMIENTOSUCURSAL = s.id_sucursal)  " & _
                              " where imd.id_articulo = '" & Trim(lblIDArticulo.Text) & "' And im.id_sucursal = '" & IDSucursal & "' And imd.id_sucursal = '" & IDSucursal & "' and im.fechaalta >= date('" & sqlfecha1 & "') and im.fechaalta < date_add(date('" & sqlfecha2 & "'), interval 1 day) and im.status=1 and imd.status =1 order by im.fechaalta;"

                ' The reader stays open over the loop and is closed further down before the
                ' connection is released.
                conectSource = cnx.consulta(sql)

                ' A blank opening value leaves inventario at 0.
                If Trim(txtInicial.Text).Length > 0 Then
                    inventario = Convert.ToDouble(CDec(txtInicial.Text))
                End If
                If conectSource.HasRows Then
                    Do While conectSource.Read()
                        ' Column 3 is NULL for rows that are not entries, and those rows count as
                        ' 0.
                        If (conectSource.GetValue(3) IsNot DBNull.Value) Then
                            entradas = CDbl(conectSource.GetValue(3))
                        Else
                            entradas = 0
                        End If
                        If (conectSource.GetValue(4) IsNot DBNull.Value) Then
                            salidas = CDbl(conectSource.GetValue(4))
                        Else
                            salidas = 0
                        End If
                        ' Running balance: from 10, an entry of 5 gives 15, and a following exit
                        ' of 3 gives 12.
                        saldo = inventario + entradas - salidas

                        ' Column 5 comes from the query as NULL and is replaced here by the
                        ' computed saldo. Columns 6 and 7 are the movement type and the other
                        ' branch's name.
                        DataGridMovimientoArticulo.Rows.Add(conectSource.GetValue(0), conectSource.GetValue(1), conectSource.GetValue(2), conectSource.GetValue(3), conectSource.GetValue(4), saldo, conectSource.GetValue(6), conectSource.GetValue(7))
                        ' Carries the balance forward, so the row order by fechaalta decides each
                        ' balance.
                        inventario = saldo
                    Loop
                End If
                ' The reader is closed before Desconecta is called.
                conectSource.Close()
                cnx.Desconecta()
                funciones.AlternarColoresGrid(DataGridMovimientoArticulo)
            Else
                txtNombreArticulo.Focus()
                ShowMessage.ShowMsg("Seleccione un artículo.", ShowMsgImage.Alert)
            End If
        Catch myerror As MySqlException
            ' conectSource is Nothing when the failure happens before the query runs; in that case
            ' the connection is not released here.
            If conectSource IsNot Nothing Then
                conectSource.Close()
                cnx.Desconecta()
            End If
            cnx.Log(myerror.Message, Me.Name, "MostrarMovimiento()")
        Catch ex As Exception
            If conectSource IsNot Nothing Then
                conectSource.Close()
                cnx.Desconecta()
            End If
            cnx.Log(ex.Message, Me.Name, "MostrarMovimiento()")
        End Try
    End Sub

    Private Sub DataGridBusquedaCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        Try
            ' Letters, digits, backspace and space typed while the list has focus are sent to the
            ' name box. That keeps the filter text in step and raises its TextChanged search
            ' again.
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtNombreArticulo.Text = txtNombreArticulo.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtNombreArticulo.Text.Length > 0 Then
                    ' Drops the last character, as backspace would.
                    txtNombreArticulo.Text = Mid(txtNombreArticulo.Text, 1, Len(txtNombreArticulo.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtNombreArticulo.Text = txtNombreArticulo.Text & " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub

    Private Sub txtNombreArticulo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtNombreArticulo.TextChanged
        Try
            ' Busqueda True means the text was just set without a new search being wanted, so this
            ' single change is ignored.
            If Not Busqueda Then
                With mClassArticulo
                    If txtNombreArticulo.Text.Length > 0 Then
                        ' Matches the typed text anywhere in the name, only among active articles
                        ' with active inventory in this branch. The text is escaped before it goes
                        ' into the LIKE pattern.
                        .LlenarGrid(cnx.DataTable("SELECT a.id_articulo as ID,a.nombre as NOMBRE from inventario i inner join articulo a on (a.id_articulo=i.id_articulo) where i.id_sucursal='" & IDSucursal & "' and i.status=1 and a.status=1 and a.nombre like '%" & MySqlHelper.EscapeString(Trim(txtNombreArticulo.Text)) & "%';"))
                        .showList()
                    Else
                        ' Emptying the box clears the selected id and, through Limpiar, the
                        ' movement grid. Assigning "" to a box that is already empty does not
                        ' raise TextChanged again.
                        txtNombreArticulo.Text = ""
                        lblIDArticulo.Text = ""
                        funciones.RecorrerControles(GroupArticulos, False)
                        Limpiar(False)
                    End If
                End With
            End If
            ' Reset on every change, so a True value suppresses at most one search.
            Busqueda = False
        Catch myerror As MySqlException
            cnx.Log(myerror.Message, Me.Name, "txtNombreArticulo_TextChanged")
        End Try
    End Sub

    Private Sub Limpiar(Optional ByVal LimpiarTodo As Boolean = False)
        Try
            txtNombreArticulo.Text = ""
            lblIDArticulo.Text = ""
            ' Removes the previous article's movements so they are not shown under a new
            ' selection.
            Me.DataGridMovimientoArticulo.Rows.Clear()
            txtNombreArticulo.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Limpiar()")
        End Try
    End Sub

    Private Sub FormMovimientosArticulo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Window permissions are applied before the form is reset for first use.
        perfil.PermisosVentana(Me)
        Limpiar(True)
    End Sub


    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        MostrarMovimiento()
    End Sub

    Private Sub ComboSucursal_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        Limpiar(False)
    End Sub
    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        ' Export runs only when the grid has rows, and the progress bar and label show its
        ' advance.
        If DataGridMovimientoArticulo.RowCount > 0 Then
            funciones.GuardarExcel(ProgressBarAreas, DataGridMovimientoArticulo, lblPorcentaje)
        End If
    End Sub
End Class
