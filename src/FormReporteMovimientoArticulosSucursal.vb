' Builds a per-branch report of how much of one chosen article left inventory through sales
' between two dates. Typing in txtArticulo runs an article search through the BusquedaGrid helper,
' and LlenarGrid refuses to run while lbIDArticulo is empty. Before loading data, LlenarGrid
' checks the same date range for cash registers still without a cut (CORTE=0). If it finds any, it
' shows their dates instead of figures. Changing either date or the sale type clears the grid, so
' results never sit beside filters they were not built from.
Imports MySql.Data.MySqlClient
Public Class FormReporteMovimientoArticulosSucursal
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Private WithEvents mClassArticulo As BusquedaGrid
    ''' <summary>
    ''' When True, the next text change in txtArticulo skips the search and keeps lbIDArticulo.
    ''' TextChanged then resets it to False, so it suppresses exactly one change.
    ''' </summary>
    Public Busqueda As Boolean = False
    Dim dVentaTotalSuma As Decimal
    ''' <summary>
    ''' Holds the sum of the CANTIDAD column. It is zeroed on Shown and again before each summation,
    ''' so repeated searches do not accumulate.
    ''' </summary>
    Dim dTotal As Decimal

    Private Sub TSSalir_Click(sender As System.Object, e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormReporteMovimientoArticulosSucursal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        With DataGridAnalisisVenta
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
        DataGridAnalisisVenta.Rows.Clear()
        txtArticulo.Text = ""
        lbIDArticulo.Text = ""
        dTotal = 0
        ' Id 0 is a synthetic "show all" row joined to the active sale types. LlenarGrid treats 0
        ' as the sentinel for no sale-type filter.
        cnx.LlenarCombo("SELECT 0 as id_tipoventa, 'MOSTRAR TODAS LAS VENTAS' as tipo union select id_tipoventa,tipo FROM tipoventa where status=1 ;", cmbTipoVenta, "tipo", "id_tipoventa")
        cmbTipoVenta.SelectedValue = 0
        txtArticulo.Focus()
    End Sub
    Private Sub LlenarGrid()
        Dim fecha As String = ""
        Dim fechafin As String = ""
        Dim mCorte As String = ""
        Dim mDatareader As MySqlDataReader
        Dim mWhereTipoVenta As String = ""
        Try
            If Trim(lbIDArticulo.Text).Length = 0 Then
                ShowMessage.ShowMsg("SELECCIONA UN ARTÍCULO CORRECTO POR FAVOR.", ShowMsgImage.Alert)
                txtArticulo.Focus()
                Exit Sub
            End If
            If cmbTipoVenta.SelectedValue <> 0 Then
                mWhereTipoVenta = " and v.id_tipoventa='" & cmbTipoVenta.SelectedValue & "' "
            End If
            fecha = funciones.ConvertirFechaaMysql(DateTimeFecha.Text)
            fechafin = funciones.ConvertirFechaaMysql(DateTimeFechafin.Text)

            ' The report loads only when no open register matches. The upper bound is the end date
            ' plus one day, so a range of 01-03 to 05-03 covers registers opened up to 06-03
            ' 00:00, including any opened during the end date.
            If Not cnx.devolverRegistro(Me.Name, "select id_caja from CAJA where ID_SUCURSAL=" & IDSucursal & " and FECHAALTA between date('" & fecha & "') and DATE_ADD(DATE('" & fechafin & "'), INTERVAL 1 DAY) " & "AND CORTE=0 and status=1 /*AND FECHACORTE IS NOT NULL*/;") Then

                lblCorte.Text = ""
                DataGridAnalisisVenta.Rows.Clear()
                ' Sums detail quantities of movement type 15 linked to VENTA rows of the same
                ' branch for the selected article. Backslashes and quotes in the id are escaped
                ' before it goes into the SQL. Being an aggregate without GROUP BY, it yields one
                ' row even with no matches, carrying a quantity of 0. Whole sums show as integers,
                ' and others are truncated to three decimals: 12.000 gives 12, and 2.34567 gives
                ' 2.345.
                mDatareader = cnx.consulta("select a.clave,a.nombre,if(mod(ifnull(sum(id.cantidad),0),1)=0,truncate(ifnull(sum(id.cantidad),0),0),truncate(ifnull(sum(id.cantidad),0),3)) as cantidad from inventariomovimiento i inner join inventariomovimientodetalle id on (id.id_inventariomovimiento=i.id_inventariomovimiento and id.id_inventariomovimientosucursal=i.id_sucursal) inner join venta v on (v.id_venta=i.id_tabla and i.tabla='VENTA' and v.id_sucursal=i.id_sucursal) inner join articulo a on (a.id_articulo=id.id_articulo) where i.id_tipomovimientoinventario=15 and date(i.fechaalta) between '" & fecha & "' and '" & fechafin & "' and id.id_articulo='" & Replace(Replace(Trim(lbIDArticulo.Text), "\", "\\"), "'", "''") & "' and i.id_sucursal='" & IDSucursal & "' and i.status=1 and id.status=1;")
                If mDatareader.HasRows Then
                    While mDatareader.Read
                        DataGridAnalisisVenta.Rows.Add(mDatareader.GetValue(0), mDatareader.GetValue(1), mDatareader.GetValue(2))
                    End While
                End If
                mDatareader.Close()
                cnx.Desconecta()

                ' The sum runs before the TOTALES row is added, so the totals row is never counted
                ' in itself.
                dTotal = 0
                For Each dr As DataGridViewRow In DataGridAnalisisVenta.Rows
                    dTotal = dTotal + dr.Cells("CANTIDAD").Value
                Next
                DataGridAnalisisVenta.Rows.Add("", "TOTALES", dTotal)

            Else
                ' group_concat returns the open registers' dates as one comma-separated dd-mm-yyyy
                ' string for the label.
                mCorte = cnx.DevolverCAMPO(Me.Name, "select group_concat(date_format(fechaalta,'%d-%m-%Y')) from CAJA  where ID_SUCURSAL=" & IDSucursal & " and  FECHAALTA between date('" & fecha & "') and DATE_ADD(DATE('" & fechafin & "'), INTERVAL 1 DAY)  AND CORTE=0 and status=1;")
                lblCorte.Text = "NO SE HA HECHO EL CORTE DE CAJA DE LOS DÍAS: " & mCorte & ""
                DataGridAnalisisVenta.Rows.Clear()

            End If

        Catch ex As Exception
            ' Errors are only logged, and the grid keeps whatever it held when the exception
            ' occurred.
            cnx.Log(ex.Message, Me.Name, "LlenarGrid()")
        End Try
    End Sub

    Private Sub TSExcel_Click(sender As System.Object, e As System.EventArgs) Handles TSExcel.Click
        If DataGridAnalisisVenta.RowCount > 0 Then
            funciones.GuardarExcel(ProgressBarAreas, DataGridAnalisisVenta, lblPorcentaje)
        End If
    End Sub

    Private Sub FormReporteVentaPaquetes_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form. F1 repeats the search only while the search button is both
        ' visible and enabled.
        If e.KeyValue = Keys.Escape Then
            TSSalir_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If TSBuscar.Visible And TSBuscar.Enabled Then
                TSBuscar_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub cmbTipoVenta_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbTipoVenta.SelectionChangeCommitted
        DataGridAnalisisVenta.Rows.Clear()
    End Sub

    Private Sub DateTimeFecha_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeFecha.ValueChanged
        DataGridAnalisisVenta.Rows.Clear()
    End Sub

    Private Sub DateTimeFechafin_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeFechafin.ValueChanged
        DataGridAnalisisVenta.Rows.Clear()
    End Sub

    Private Sub TSBuscar_Click(sender As Object, e As EventArgs) Handles TSBuscar.Click
        LlenarGrid()
    End Sub

    Private Sub txtArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtArticulo.TextChanged

        If Not Busqueda Then
            lbIDArticulo.Text = ""
            With mClassArticulo
                If txtArticulo.Text.Length > 0 Then
                    ' Lists active, stocked, type-1 articles of this branch whose name contains
                    ' the typed text. The venta condition rejects rows with venta=1 and
                    ' compuesto=1, because it becomes 1=0 for them. For every other row it
                    ' compares venta with itself and passes.
                    .LlenarGrid(cnx.DataTable("SELECT a.id_articulo,a.nombre,a.clave from inventario i inner join articulo a on (a.id_articulo=i.id_articulo) where i.id_sucursal='" & IDSucursal & "' and i.status=1 and a.status=1 and a.venta=if(a.venta=1 and compuesto=1,0,a.venta) and id_tipoarticulo=1  and a.nombre like '%" & Replace(Replace(Trim(txtArticulo.Text), "\", "\\"), "'", "''") & "%';"))
                    .showList()
                Else
                    txtArticulo.Text = ""
                    lbIDArticulo.Text = ""
                End If
            End With
        End If
        ' Reset after every change, whether or not the search ran.
        Busqueda = False
    End Sub
    Private Sub FormReporteMovimientoArticulosSucursal_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Mono raises Load again when the default instance is shown again; the search helper is
        ' attached to the box once.
        If mClassArticulo IsNot Nothing Then Exit Sub
        mClassArticulo = New BusquedaGrid
        With mClassArticulo
            .Iniciar(txtArticulo, DataGridView1)
            .AltoLista = 400
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 1
        End With
    End Sub
    ''' <summary>
    ''' Keystrokes typed while the result list has focus are forwarded to txtArticulo. Each
    ''' forwarded change raises TextChanged, which reruns the search. Backspace drops the last
    ''' character, and does nothing once the text is empty.
    ''' </summary>
    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtArticulo.Text = txtArticulo.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtArticulo.Text.Length > 0 Then
                    txtArticulo.Text = Mid(txtArticulo.Text, 1, Len(txtArticulo.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtArticulo.Text = txtArticulo.Text + " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridView1_KeyPress")
        End Try
    End Sub
    Private Sub DataGridView1_Leave(sender As Object, e As EventArgs) Handles DataGridView1.Leave
        ' Leaving the result list returns focus to the search box, so typing resumes there.
        txtArticulo.Focus()
    End Sub
End Class
