''' <summary>
''' A lookup dialog: the caller passes a DataTable, two target controls, a screen point and two
''' column indexes to Configura, which fixes the window at that point, fills comboCriterio and binds
''' the grid. Each edit of txtBuscar runs the search through ClassBusquedas.Buscar. Closing copies
''' two cells of the first selected row into tb and lb. Configura must run before the form is shown,
''' since Load reads TablaParaBuscar and FormClosing writes to tb and lb.
''' </summary>
Public Class FormConsultaColonias

    Dim posicion As Point
    Dim tb As Label
    Dim lb As TextBox
    Dim iEncuentra, iTexto As Integer
    Dim sFiltro As String
    Dim TablaParaBuscar As DataTable = Nothing

    Private Sub FormConsultaColonias_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        DataGridProveedores.ShowCellErrors = False
        Dim iEliminar As Integer = 0
        If DataGridProveedores.Columns.Count > 0 And DataGridProveedores.Rows.Count > 0 Then
            'fuerza que elimine todos los campos tipo byte()
            For iEliminar = DataGridProveedores.Columns.Count - 1 To 0 Step -1
                ' Only row 0 decides the column type, so a byte-array column whose first cell is
                ' null stays.
                If DataGridProveedores.Item(iEliminar, 0).Value.GetType.UnderlyingSystemType.FullName.Equals("System.Byte[]") Then
                    DataGridProveedores.Columns.Remove(DataGridProveedores.Columns.Item(iEliminar))
                End If
            Next
        End If
        ClassBusquedas.Encabezados(DataGridProveedores, TablaParaBuscar)

    End Sub

    Public Sub Configura(ByVal dt As DataTable, temp As Label, ltemp As TextBox, pt As Point, iCol As Integer, iText As Integer)
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        tb = temp
        lb = ltemp
        posicion = pt
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = pt
        Me.ShowInTaskbar = False
        Me.TopMost = True

        iEncuentra = iCol
        iTexto = iText
        TablaParaBuscar = dt
        ClassBusquedas.CargarCriteriosDeBusqueda(TablaParaBuscar, comboCriterio)

        'asigna la tabla al datagrid
        DataGridProveedores.DataSource = dt
    End Sub

    Private Sub FormConsultaColonias_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If DataGridProveedores.DataSource IsNot Nothing Then
            Dim selectedRowCount As DataGridViewSelectedRowCollection = DataGridProveedores.SelectedRows
            If selectedRowCount.Count > 0 Then
                ' The two stored indexes pick which cells go to tb and lb; a null cell becomes an
                ' empty string, and with no selection both targets keep their text.
                tb.Text = Convert.ToString(selectedRowCount(0).Cells(iEncuentra).Value)
                lb.Text = Convert.ToString(selectedRowCount(0).Cells(iTexto).Value)
            End If
        End If
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim sResultado As String = ClassBusquedas.Buscar(comboCriterio, cbBool, TablaParaBuscar, txtBuscar.Text, dtpFecha, DataGridProveedores, "")
        ' An empty result means success; any other text is shown as an error.
        If sResultado <> "" Then
            MessageBox.Show(sResultado, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub FormConsultaColonias_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' FindString matches by prefix and returns -1 when nothing matches, which leaves the combo
        ' with no selection.
        Dim resultado As Integer = comboCriterio.FindString("ID")
        comboCriterio.SelectedIndex = resultado
        txtBuscar.Focus()
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuscar.TextChanged
        ' Searches on every keystroke instead of waiting for the button.
        btnBuscar.PerformClick()
    End Sub

    Private Sub txtBuscar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBuscar.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            DataGridProveedores.Focus()
        End If
    End Sub

    Private Sub FormConsultaColonias_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData includes modifiers, so Shift+Escape or Ctrl+Return do not close the form. Escape
        ' and Return both close, and closing copies the selected row either way.
        Select Case e.KeyData
            Case Keys.Escape
                Me.Close()
            Case Keys.Return
                Me.Close()
        End Select
    End Sub

    Private Sub DataGridProveedores_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridProveedores.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            DataGridProveedores.Focus()
        End If
    End Sub


    Private Sub DataGridProveedores_DoubleClick(sender As Object, e As EventArgs) Handles DataGridProveedores.DoubleClick
        Me.Close()
    End Sub
End Class
