''' <summary>
''' A lookup dialog that shows a DataTable in a grid, refilters it through ClassBusquedas on every
''' keystroke, and on closing copies two cells of the selected row into the Label and TextBox it was
''' given. Configura must run before the form is shown, because it stores the target controls, the
''' column indexes and the table, and binds the grid. Load then drops byte-array columns and sets
''' the headers, and Shown preselects the search criterion. Enter, Escape or a double click closes
''' the form, and FormClosing does the write-back.
''' </summary>
Public Class FormConsultaArticulos

    Private posicion As Point
    Private tb As Label
    Private lb As TextBox
    Private iEncuentra As Integer
    Private iTexto As Integer
    Private sFiltro As String
    Private TablaParaBuscar As DataTable = Nothing

    Private Sub FormConsultaArticulos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Deshabilita la muestra de errores
        DataGridProveedores.ShowCellErrors = False
        Dim iCol As Integer = 0
        If DataGridProveedores.Columns.Count > 0 And DataGridProveedores.Rows.Count > 0 Then
            ' Walks from the last column to the first, so removing a column does not shift the
            ' indexes still to be checked.
            For iCol = DataGridProveedores.Columns.Count - 1 To 0 Step -1
                ' The column's type is judged only by its value in the first row.
                If DataGridProveedores.Item(iCol, 0).Value.GetType.UnderlyingSystemType.FullName.Equals("System.Byte[]") Then
                    DataGridProveedores.Columns.Remove(DataGridProveedores.Columns(iCol))
                End If
            Next
        End If
        ClassBusquedas.Encabezados(DataGridProveedores, TablaParaBuscar)
    End Sub

    ''' <summary>
    ''' iCol and iText are grid column indexes that FormClosing reads later. Because Load removes
    ''' byte-array columns, these indexes count only the columns that remain. pt is used as the
    ''' form's screen location, since StartPosition is set to Manual.
    ''' </summary>
    Public Sub Configura(ByVal dt As DataTable, ByVal temp As Label, ByVal ltemp As TextBox, ByVal pt As Point, _
                          ByVal iCol As Integer, ByVal iText As Integer)
        ' === [ Deshabilita los botones de maximizar y minimizar ] ===
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.tb = temp
        Me.lb = ltemp
        Me.posicion = pt
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = pt
        ' === [ No muestra la forma en la barra de tareas ] ===
        Me.ShowInTaskbar = False
        ' === [ La forma siempre al frente ] ===
        Me.TopMost = True
        Me.iEncuentra = iCol
        Me.iTexto = iText
        Me.TablaParaBuscar = dt
        ClassBusquedas.CargarCriteriosDeBusqueda(TablaParaBuscar, comboCriterio)
        DataGridProveedores.DataSource = dt
        With DataGridProveedores
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
    End Sub

    Private Sub FormConsultaArticulos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With no bound data, nothing is copied back.
        If Me.DataGridProveedores.DataSource IsNot Nothing Then
            Dim dgss As DataGridViewSelectedRowCollection = DataGridProveedores.SelectedRows
            If dgss.Count > 0 Then
                ' Closing by Escape also copies the selected row. Convert.ToString turns a DBNull
                ' cell into an empty string.
                tb.Text = Convert.ToString(dgss(0).Cells(iEncuentra).Value)
                lb.Text = Convert.ToString(dgss(0).Cells(iTexto).Value)
            End If
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' An empty message from Buscar means the search succeeded.
        Dim Msg As String = ClassBusquedas.Buscar(Me.comboCriterio, Me.cbBool, TablaParaBuscar, txtBuscar.Text, Me.dtpFecha, Me.DataGridProveedores, "")
        If Msg <> "" Then
            MessageBox.Show(Msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub FormConsultaArticulos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' If no item starts with "NOMBRE", FindString returns -1, and setting that index leaves no
        ' criterion selected.
        Dim iSeleccionado As Integer = Me.comboCriterio.FindString("NOMBRE")
        comboCriterio.SelectedIndex = iSeleccionado
        txtBuscar.Focus()
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Every change to the text, including each keystroke, reruns the full search.
        btnBuscar.PerformClick()
    End Sub

    Private Sub txtBuscar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBuscar.KeyDown
        ' The Up and Down arrows hand focus to the grid, so a row can be picked without the mouse.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            DataGridProveedores.Focus()
        End If
    End Sub

    Private Sub FormConsultaArticulos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' KeyData holds the modifiers too, so only a plain Escape or Enter closes the form.
        Select Case e.KeyData
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                Me.Close()
        End Select
    End Sub

    Private Sub DataGridProveedores_DoubleClick(sender As Object, e As EventArgs) Handles DataGridProveedores.DoubleClick
        Me.Close()
    End Sub
End Class
