''' <summary>
''' Search dialog that ClassBusquedas opens with New and Configura: it lists the rows given,
''' filters them as the user types and, on Enter or double-click, copies the chosen row's cells
''' into the controls given. Escape closes it without choosing, so those controls keep their text.
''' The other search dialogs without a form of their own inherit it.
''' </summary>
Public Class FormConsultaGeneral

    Private controles As Control()
    Private columnas As Integer()
    Private ocultaCampos As Boolean
    Private indiceCombo As Integer
    Private TablaParaBuscar As DataTable = Nothing

    ''' <summary>
    ''' Call before showing the form. columnaBuscar(i) is the grid column copied into controles(i).
    ''' ocultaCampos hides the ID_ columns, which are handed back but not read by the user.
    ''' </summary>
    Public Sub Configura(ByVal dt As DataTable, ByVal controles As Control(), ByVal pt As Point, ByVal columnaBuscar As Integer(), Optional ByVal ocultaCampos As Boolean = False)
        Me.controles = controles
        Me.columnas = columnaBuscar
        Me.ocultaCampos = ocultaCampos
        Me.Location = pt
        Me.ShowInTaskbar = False
        Me.TopMost = True
        TablaParaBuscar = dt
        ClassBusquedas.CargarCriteriosDeBusqueda(TablaParaBuscar, comboCriterio)
        DataGridConsulta.DataSource = dt
        With DataGridConsulta
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
    End Sub

    ''' <summary>
    ''' Code and text shape (MuestraProveedor, MuestraInventario, MuestraRegistros,
    ''' MuestraMovimientoInventario). indiceCombo is the search criterion chosen on opening.
    ''' </summary>
    Public Sub Configura(ByVal dt As DataTable, ByVal temp As Control, ByVal ltemp As Control, ByVal pt As Point,
                         ByVal iCol As Integer, ByVal iText As Integer, Optional ByVal indiceCombo As Integer = 0)
        Configura(dt, {temp, ltemp}, pt, {iCol, iText})
        Me.indiceCombo = indiceCombo
    End Sub

    ''' <summary>
    ''' Code, text and extra value shape (MuestraUsuario), e.g. user id, name and user branch.
    ''' </summary>
    Public Sub Configura(ByVal dt As DataTable, ByVal tb As Control, ByVal ltemp As Control, ByVal tmpText As Control, ByVal pt As Point,
                         ByVal iCol As Integer, ByVal iTexto As Integer, ByVal iExtra As Integer, Optional ByVal ocultaCampos As Boolean = False)
        Configura(dt, {tb, ltemp, tmpText}, pt, {iCol, iTexto, iExtra}, ocultaCampos)
    End Sub

    Private Sub FormConsultaGeneral_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridConsulta.ShowCellErrors = False
        ClassBusquedas.Encabezados(DataGridConsulta, TablaParaBuscar)
        For Each col As DataGridViewColumn In DataGridConsulta.Columns
            If TablaParaBuscar.Columns(col.DataPropertyName).DataType Is GetType(Byte()) Or
               (ocultaCampos And col.DataPropertyName.ToUpper.StartsWith("ID_")) Then col.Visible = False
        Next
    End Sub

    Private Sub FormConsultaGeneral_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Without a given criterion the NOMBRE column is searched, else the first one.
        comboCriterio.SelectedIndex = If(indiceCombo > 0, indiceCombo, Math.Max(comboCriterio.FindString("NOMBRE"), 0))
        txtBuscar.Focus()
    End Sub

    Private Sub Buscar(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged, cbBool.SelectedIndexChanged, dtpFecha.ValueChanged
        ClassBusquedas.Buscar(comboCriterio, cbBool, TablaParaBuscar, txtBuscar.Text, dtpFecha, DataGridConsulta, "")
    End Sub

    Private Sub comboCriterio_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles comboCriterio.SelectionChangeCommitted
        ClassBusquedas.Cambio(comboCriterio, cbBool, TablaParaBuscar, txtBuscar, dtpFecha)
    End Sub

    Private Sub txtBuscar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBuscar.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then DataGridConsulta.Focus()
    End Sub

    ''' <summary>
    ''' Runs before the focused control sees the key, so Enter chooses even from the grid, which
    ''' would otherwise move to the next row.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Escape
                Me.Close()
                Return True
            Case Keys.Enter
                Elegir()
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub DataGridConsulta_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridConsulta.CellDoubleClick
        If e.RowIndex >= 0 Then Elegir()
    End Sub

    ''' <summary>
    ''' Copies the current row into the caller's controls, in the order given, and closes.
    ''' </summary>
    Private Sub Elegir()
        If DataGridConsulta.CurrentRow IsNot Nothing Then
            For i As Integer = 0 To controles.Length - 1
                controles(i).Text = Convert.ToString(DataGridConsulta.CurrentRow.Cells(columnas(i)).Value)
            Next
        End If
        Me.Close()
    End Sub
End Class
