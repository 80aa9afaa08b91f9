' Loads today's forecast rows from ARTICULOPRONOSTICOS into a grid and styles them so availability
' per branch can be read at a glance. TSBuscar_Click queries and binds the data, then calls
' formatoDvg. formatoDvg must run after binding because it looks up the grid's generated columns
' and walks the bound rows. The form keeps one connection helper and one utility helper for its
' whole lifetime.
Imports MySql.Data.MySqlClient
Public Class FormSupervisorHorneados
    'Variables Globales
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub TSBuscar_Click(sender As Object, e As EventArgs) Handles TSBuscar.Click
        ' DATE(FECHAALTA)=CURDATE() keeps only rows created on the database server's current day,
        ' whatever their time of day.
        Dim dtEncargadoHorneados As DataTable = cnx.DataTable("SELECT * FROM ARTICULOPRONOSTICOS WHERE DATE(FECHAALTA)=CURDATE();")
        dgvProyeccionSucursales.DataSource = dtEncargadoHorneados
        formatoDvg()
    End Sub

    ''' <summary>
    ''' Expects the bound table to contain every column named here; for a missing name Columns(...)
    ''' returns Nothing and the property access fails.
    ''' </summary>
    Private Sub formatoDvg()
        dgvProyeccionSucursales.Columns("ID_ARTICULOPRONOSTICOS").Visible = False
        dgvProyeccionSucursales.Columns("ID_SUCURSAL").Visible = False
        dgvProyeccionSucursales.Columns("ID_ARTICULO").Visible = False
        dgvProyeccionSucursales.Columns("FECHAALTA").Visible = False
        dgvProyeccionSucursales.Columns("STATUS").Visible = False

        dgvProyeccionSucursales.Columns("SUCURSAL").AutoSizeMode =
            DataGridViewAutoSizeColumnMode.AllCells
        dgvProyeccionSucursales.DefaultCellStyle.Alignment =
        DataGridViewContentAlignment.MiddleCenter
        dgvProyeccionSucursales.ColumnHeadersDefaultCellStyle.Alignment =
        DataGridViewContentAlignment.MiddleCenter
        dgvProyeccionSucursales.AutoResizeColumns()
        dgvProyeccionSucursales.AllowUserToOrderColumns = False

        Dim fuente As New DataGridViewCellStyle
        fuente.Font = New Font(dgvProyeccionSucursales.Font, FontStyle.Bold)
        ' The same style object is later given to every SUCURSAL cell, so the Format set on the
        ' next line also lands on that shared style.
        dgvProyeccionSucursales.Columns("DISPONIBLE").DefaultCellStyle = fuente
        dgvProyeccionSucursales.Columns("DISPONIBLE").DefaultCellStyle.Format = "#0.00"
        funciones.AlternarColoresGrid(dgvProyeccionSucursales)
        For Each encabezado As DataGridViewColumn In dgvProyeccionSucursales.Columns
            encabezado.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        For Each celda As DataGridViewRow In dgvProyeccionSucursales.Rows
            celda.Cells("SUCURSAL").Style = fuente
            ' Colors availability against a threshold of 2; for example 1.5 turns red, 2 dark
            ' orange and 3.25 green.
            If (celda.Cells("DISPONIBLE").Value < 2) Then
                celda.Cells("DISPONIBLE").Style.BackColor = Color.Red
                celda.Cells("DISPONIBLE").Style.ForeColor = Color.White

            ElseIf (celda.Cells("DISPONIBLE").Value > 2) Then
                celda.Cells("DISPONIBLE").Style.BackColor = Color.Green
                celda.Cells("DISPONIBLE").Style.ForeColor = Color.White
            ElseIf (celda.Cells("DISPONIBLE").Value = 2) Then
                celda.Cells("DISPONIBLE").Style.BackColor = Color.DarkOrange
                celda.Cells("DISPONIBLE").Style.ForeColor = Color.White
            End If
        Next
    End Sub

End Class
