' A pop-up lookup form that shows a purchases table in a grid and refilters it as the user types.
' Configura must run before the form is shown: it stores the table, places the form at the given
' point, fills the criteria combo and binds the grid. Load then drops image columns and sets
' headers through ClassBusquedas. Each change to the search text reruns the search. Double-click,
' Enter or Escape closes the form.
Option Explicit On

Public Class FormConsultaCompras

    Private posicion As Point
    Private tb As Label
    Private lb As TextBox

    Private iEncuentra As Integer
    Private iTexto As Integer
    Private sFiltro As String
    ''' <summary>
    ''' Source table for filtering and headers; Nothing until Configura assigns it.
    ''' </summary>
    Private TablaParaBuscar As DataTable = Nothing
    Private cnx As ClassConexion
    Private Sub FormConsultaCompras_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridCompras.ShowCellErrors = False
        Dim i As Integer = 0
        ' Buscamos todas las columnas del tipo imagen.
        If (DataGridCompras.Columns.Count > 0 And DataGridCompras.Rows.Count > 0) Then
            ' Walks from the last column down, so removing column i does not shift the indices
            ' still to be checked; the type is taken only from the first row's cell.
            For i = DataGridCompras.Columns.Count - 1 To 0 Step -1
                If (DataGridCompras.Item(i, 0).Value.GetType().UnderlyingSystemType.FullName.Equals("System.Byte[]")) Then
                    DataGridCompras.Columns.Remove(DataGridCompras.Columns(i))
                End If
            Next
        End If
        ClassBusquedas.Encabezados(DataGridCompras, TablaParaBuscar)

    End Sub

    Sub Configura(ByVal dt As DataTable, ByVal temp As Label, ByVal ltemp As TextBox, ByVal pt As Point, ByVal iCol As Integer, ByVal iText As Integer)

        Me.MinimizeBox = False
        Me.MaximizeBox = False
        tb = temp
        lb = ltemp
        posicion = pt
        ' Manual start position is needed, otherwise Location would be overridden when the form is
        ' shown.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = pt
        Me.ShowInTaskbar = False
        Me.TopMost = True
        iEncuentra = iCol
        iTexto = iText
        TablaParaBuscar = dt
        ' Criteria are loaded from the table before binding, so the combo is ready when Shown
        ' picks a default.
        ClassBusquedas.CargarCriteriosDeBusqueda(TablaParaBuscar, Me.comboCriterio)
        Me.DataGridCompras.DataSource = dt
    End Sub

    Private Sub FormConsultaCompras_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim dgvSelect As DataGridViewSelectedRowCollection

        If DataGridCompras.DataSource IsNot Nothing Then
            dgvSelect = DataGridCompras.SelectedRows()
            If dgvSelect.Count > 0 Then
            End If
        End If
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        'SE vuelve a filtrar lo del grid aqui..
        Dim cadenaMensaje As String = ClassBusquedas.Buscar(comboCriterio, cbBool, TablaParaBuscar, txtBuscar.Text, dtpFecha, DataGridCompras, "")
        If cadenaMensaje <> "" Then
            MessageBox.Show(cadenaMensaje, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub DataGridCompras_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridCompras.CellDoubleClick
        Me.Close()
    End Sub

    Private Sub FormConsultaCompras_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim Tecla As Keys
        ' KeyData includes modifiers, so Shift+Enter or Ctrl+Escape do not match here, unlike the
        ' KeyCode test in the grid handler.
        Tecla = e.KeyData
        If Tecla = Keys.Escape Then
            Me.Close()
        Else
            If Tecla = Keys.Enter Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub DataGridCompras_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridCompras.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Me.Close()
        End If
    End Sub

    Private Sub FormConsultaCompras_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim indice As Integer
        ' FindString does a case-insensitive prefix match and returns -1 when nothing matches,
        ' which leaves the combo with no selection.
        indice = comboCriterio.FindString("NOMBRE")
        comboCriterio.SelectedIndex = indice
        txtBuscar.Focus()
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        ' Every keystroke refilters the grid.
        btnBuscar.PerformClick()
    End Sub

    Private Sub txtBuscar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscar.KeyDown
        ' Up and Down move focus to the grid so the arrow keys browse rows instead of the text
        ' box.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            DataGridCompras.Focus()
        End If
    End Sub
End Class
