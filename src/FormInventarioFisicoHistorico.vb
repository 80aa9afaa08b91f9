Imports MySql.Data.MySqlClient
''' <summary>
''' Menu Auditoría > "Físico Historico": the branch's physical counts (inventariofisico, as
''' FormMovimientoInventarioSalida saves them) of every day in the period.
''' </summary>
Public Class FormInventarioFisicoHistorico
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    ''' <summary>
    ''' The search period defaults to the last seven days up to today. The grid stays empty until
    ''' TSBuscar is clicked.
    ''' </summary>
    Private Sub FormInventarioFisicoHistorico_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        DateInicio.Value = Today.AddDays(-7)
        DateFin.Value = Today
        DataGridFisico.DataSource = Nothing
    End Sub

    Private Sub TSBuscar_Click(sender As Object, e As EventArgs) Handles TSBuscar.Click
        ' A new table on each search, so earlier results are never mixed into new ones.
        Dim tabla As New DataTable
        Try
            ' The left join keeps counts whose user row is missing, and ifnull leaves USUARIO
            ' nearly blank for them. Rows come in capture order, then by article code.
            Dim comando As MySqlCommand = cnx.creadorSentencia("select date_format(fi.fechaalta,'%d-%m-%Y') as FECHA, a.clave as CLAVE, a.nombre as NOMBRE, " &
                " fi.captura as CAPTURA, fi.fisico as FISICO, if(fi.enviado=1,'SI','NO') as ENVIADO, fi.observacion as OBSERVACION, " &
                " concat(ifnull(u.nombre,''),' ',ifnull(u.apellido,'')) as USUARIO " &
                " from inventariofisico fi inner join articulo a on (a.id_articulo=fi.id_articulo) " &
                " left join usuario u on (u.id_usuario=fi.id_usuario and u.id_sucursal=fi.id_usuariosucursal) " &
                " where fi.id_sucursal=@sucursal and fi.status=1 and date(fi.fechaalta) between @inicio and @fin " &
                " order by fi.fechaalta, a.clave;")
            comando.Parameters.AddWithValue("@sucursal", IDSucursal)
            ' .Date drops the time and is compared with date(fi.fechaalta), so both ends are
            ' inclusive. The same start and end day lists that day; a start after the end lists
            ' nothing.
            comando.Parameters.AddWithValue("@inicio", DateInicio.Value.Date)
            comando.Parameters.AddWithValue("@fin", DateFin.Value.Date)
            ' The data adapter opens a closed connection for Fill and closes it again afterwards.
            Call New MySqlDataAdapter(comando).Fill(tabla)
            DataGridFisico.DataSource = tabla
            ' Column styling is applied only when something was found.
            If DataGridFisico.RowCount > 0 Then
                DataGridFisico.Columns("NOMBRE").MinimumWidth = 250
                DataGridFisico.RowsDefaultCellStyle.BackColor = Color.LightBlue
                DataGridFisico.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End If
        Catch ex As Exception
            ' Closes the connection if the query failed with it open, then logs the error; the
            ' grid keeps its previous contents.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "TSBuscar_Click")
        End Try
    End Sub

    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        If DataGridFisico.RowCount > 0 Then funciones.GuardarExcel(ProgressBarAreas, DataGridFisico, lblPorcentaje)
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormInventarioFisicoHistorico_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
