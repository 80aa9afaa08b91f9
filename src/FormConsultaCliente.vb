''' <summary>
''' A pop-up lookup window: the caller must call Configura with a table, a label, a text box, a
''' screen point and two column indexes before showing it, which binds the table to the grid and
''' fills the criteria combo. On load, byte-array columns are dropped and headers are set. Each edit
''' of the search box re-runs ClassBusquedas.Buscar. Closing by Escape, Enter or double-click copies
''' the two configured columns of the selected row into the label and text box.
''' </summary>
Public Class FormConsultaCliente

    Dim posicion As Point
    Dim tb As Label
    Dim lb As TextBox

    Dim iEncuentra As Integer
    Dim iTexto As Integer
    Dim sFiltro As String
    Dim TablaParaBuscar As DataTable = Nothing

    Private Sub FormConsultaCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridProveedores.ShowCellErrors = False
        'Borrar las Celdas de las imagenes
        Dim i As Integer = 0
        If DataGridProveedores.Columns.Count > 0 And DataGridProveedores.Rows.Count > 0 Then

            ' The loop runs backwards so that removing a column never shifts the indexes still to
            ' be checked. With five columns, removing index 3 leaves indexes 0 to 2 unchanged.
            For i = DataGridProveedores.Columns.Count - 1 To 0 Step -1
                ' Only the first row's value decides whether a column holds image bytes.
                If DataGridProveedores.Item(i, 0).Value.GetType().UnderlyingSystemType.FullName.Equals("System.Byte[]") Then
                    DataGridProveedores.Columns.Remove(DataGridProveedores.Columns(i))
                End If
            Next
        End If

        'poner encabezados a los datagrids
        ClassBusquedas.Encabezados(DataGridProveedores, TablaParaBuscar)
    End Sub
    'Quien tiene el control, el label, textbox, el punto que estan ellos
    Public Sub Configura(ByVal dt As DataTable, ByVal temp As Label, _
                         ByVal ltemp As TextBox, ByVal pt As Point, _
                         ByVal iCol As Integer, ByVal iText As Integer)
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        'Control Label
        tb = temp
        lb = ltemp
        posicion = pt
        'Me hace que aparezca donde presiono
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = pt
        'Desaparece de la barra de tareas
        Me.ShowInTaskbar = False
        'Siempre arriba
        Me.TopMost = True
        'Columna Relación
        iEncuentra = iCol
        'Columna Texto
        iTexto = iText
        'Tabla de Donde Se busca
        TablaParaBuscar = dt

        ClassBusquedas.CargarCriteriosDeBusqueda(TablaParaBuscar, comboCriterio)

        Me.DataGridProveedores.DataSource = dt
    End Sub

    Private Sub FormConsultaCliente_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Verifica si selecciono algo
        If DataGridProveedores.DataSource IsNot Nothing Then
            Dim dgvprov As DataGridViewSelectedRowCollection
            dgvprov = DataGridProveedores.SelectedRows
            If dgvprov.Count > 0 Then
                ' This runs on every close, Escape included, so the selected row is always copied
                ' back: the iEncuentra cell goes to the label and the iTexto cell to the text box.
                Me.tb.Text = Convert.ToString(dgvprov.Item(0).Cells(iEncuentra).Value)
                Me.lb.Text = Convert.ToString(dgvprov.Item(0).Cells(iTexto).Value)
            End If
        End If

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim dtBuscada As String

        dtBuscada = ClassBusquedas.Buscar(comboCriterio, cbBool, TablaParaBuscar, txtBuscar.Text, dtpFecha, DataGridProveedores, "")

        ' Buscar returns an error message, or an empty string on success.
        If Not dtBuscada = "" Then
            MessageBox.Show(dtBuscada, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub FormConsultaCliente_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' FindString returns -1 when no item starts with "TELEFONO", which leaves the combo with
        ' no selection.
        Dim index As Integer = comboCriterio.FindString("TELEFONO")
        comboCriterio.SelectedIndex = index
        txtBuscar.Focus()
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Each keystroke runs a search through the button's handler.
        btnBuscar.PerformClick()
    End Sub

    Private Sub txtBuscar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBuscar.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            DataGridProveedores.Focus()
        End If
    End Sub

    Private Sub FormConsultaCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyData matches Escape or Enter only when no modifier key is held.
        Select Case e.KeyData
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                Me.Close()

        End Select
    End Sub

    Private Sub DataGridProveedores_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridProveedores.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            DataGridProveedores.Focus()
        End If
    End Sub

    Private Sub DataGridProveedores_DoubleClick(sender As Object, e As EventArgs) Handles DataGridProveedores.DoubleClick
        Me.Close()
    End Sub
End Class
