''' <summary>
''' A pop-up lookup over a sales table, used to pick one row and return two of its values to the
''' caller's controls. The caller must call Configura before showing the form: it stores the target
''' Label and TextBox, the column indexes to copy, the position and the table, then binds the grid
''' and loads the search criteria. Each keystroke in the search box reruns the search through
''' ClassBusquedas. When the form closes for any reason, including Escape or Enter, the selected
''' row's values are written back to the stored controls.
''' </summary>
Public Class FormConsultaVentas
    Private posicion As Point
    Dim tb As Label
    Dim lb As TextBox
    Dim iEncuentra As Integer
    Dim iTexto As Integer
    Dim sFiltro As String
    Private TablaParaBuscar As DataTable = Nothing
    Dim cnx As ClassConexion

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub FormConsultaVentas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DataGridVentas.ShowCellErrors = False
        Dim a As Integer = 0

        ' Walks the columns from last to first, so removing a column never shifts one not yet
        ' checked. Only the first row decides whether a column holds byte arrays.
        If (DataGridVentas.Columns.Count > 0 And DataGridVentas.Rows.Count > 0) Then
            For a = DataGridVentas.Columns.Count - 1 To 0 Step -1
                If (DataGridVentas(a, 0).Value.GetType().UnderlyingSystemType.FullName.Equals("System.Byte[]")) Then
                    DataGridVentas.Columns.Remove(DataGridVentas.Columns(a))
                End If
            Next
        End If

        ' This relies on Configura having already set TablaParaBuscar and the grid's data source.
        ClassBusquedas.Encabezados(DataGridVentas, TablaParaBuscar)
    End Sub

    Sub Configura(ByVal dt As DataTable, ByVal temp As Label, ByVal ltemp As TextBox, ByVal pt As Point, ByVal iCol As Integer, ByVal iText As Integer)
        MinimizeBox = False 'Aparece por defecto los botones en los forms
        MaximizeBox = False
        tb = temp
        lb = ltemp
        posicion = pt
        StartPosition = FormStartPosition.Manual
        Location = pt
        ShowInTaskbar = False
        TopMost = True
        iEncuentra = iCol
        iTexto = iText
        TablaParaBuscar = dt
        ClassBusquedas.CargarCriteriosDeBusqueda(TablaParaBuscar, ComboCriterio)
        DataGridVentas.DataSource = dt
    End Sub

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        ' An empty returned string means success. Any other text is shown as the error message.
        Dim error1 As String = ClassBusquedas.Buscar(ComboCriterio, cbBool, TablaParaBuscar, txtBuscar.Text, dtpFecha, DataGridVentas, "")
        If (error1 <> "") Then
            MessageBox.Show(error1, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub txtBuscar_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBuscar.KeyDown
        ' Up and Down move focus to the grid, so a row can be picked without the mouse.
        If (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up) Then
            DataGridVentas.Focus()
        End If
    End Sub

    Private Sub FormConsultaVentas_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (DataGridVentas.DataSource IsNot Nothing) Then
            Dim seleccionado As DataGridViewSelectedRowCollection = DataGridVentas.SelectedRows
            If (seleccionado.Count > 0) Then
                ' If no row is selected, both target controls keep their previous text.
                tb.Text = Convert.ToString(seleccionado(0).Cells(iEncuentra).Value)
                lb.Text = Convert.ToString(seleccionado(0).Cells(iTexto).Value)
            End If
        End If
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As System.EventArgs) Handles txtBuscar.TextChanged
        ' Triggers the same search as the button on every edit, including deletions.
        btnBuscar.PerformClick()
    End Sub

    Private Sub FormConsultaVentas_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' FindString returns -1 when no item starts with the text, and setting that index leaves
        ' no criterion selected.
        Dim index As Integer = ComboCriterio.FindString("SUCURSAL")
        ComboCriterio.SelectedIndex = index
        txtBuscar.Focus()
    End Sub

    Private Sub FormConsultaVentas_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                Me.Close()
        End Select
    End Sub
End Class
