' A lookup dialog shows a DataTable in a grid and writes the chosen row back into two text boxes
' owned by the caller. Configura must run before the form is shown, because it stores the target
' boxes, the position, the two column indexes and the table that the handlers below rely on. Load
' hides binary columns and sets headers; every edit of TextBox1 reruns the search through
' ClassBusquedas. Every way of closing the form ends in FormClosing, which copies the selected row
' into the targets.
Imports MySql.Data.MySqlClient
Public Class FormConsultaCiudad
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSalir.Click
        Me.Close()
    End Sub

    Private posicion As Point
    Private tb As TextBox
    Private lb As TextBox

    ' int
    Private iEncuentra As Integer, iTexto As Integer ' Numero de columna a encontrar e imprimir
    Private sFiltro As String            ' Where 
    Private TablaParaBuscar As DataTable = Nothing
    Private cnx As ClassConexion

    ''' <summary>
    ''' Binds dt straight to the grid and fills comboCriterio from the same table, so the later
    ''' searches and Cambio work on that table.
    ''' </summary>
    Sub Configura(ByVal dt As DataTable, ByVal temp As TextBox, ByVal ltemp As TextBox, ByVal pt As Point, ByVal iCol As Integer, ByVal iText As Integer)
        ' Nombre del formulario 
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        ' Temp , ltemp es para compiar el texto del codigo y el texto 
        tb = temp
        lb = ltemp
        ' pt es para posicionar el formulario
        posicion = pt
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = pt
        Me.ShowInTaskbar = False
        Me.TopMost = True
        iEncuentra = iCol
        iTexto = iText
        TablaParaBuscar = dt

        ClassBusquedas.CargarCriteriosDeBusqueda(TablaParaBuscar, Me.comboCriterio)

        Me.DataGridCiudad.DataSource = dt


    End Sub
    Private Sub FormConsultaCiudad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Asi configuro el formulario para que no me muestre errores
        Me.DataGridCiudad.ShowCellErrors = False
        ' ocultamos la columna porque tiene imagenes que cargan muy lento el DataGrid
        Dim icolumna As Integer = 0


        If Me.DataGridCiudad.Columns.Count > 0 And Me.DataGridCiudad.Rows.Count > 0 Then

            ' Columns are walked from last to first so that removing one does not shift the
            ' indexes of columns still to be visited.
            For icolumna = Me.DataGridCiudad.Columns.Count - 1 To 0 Step -1
                ' Only row 0 is checked, so a column is removed only when its first cell holds a
                ' Byte array; a DBNull there keeps the column.
                If Me.DataGridCiudad.Item(icolumna, 0).Value.GetType.UnderlyingSystemType.FullName.Equals("System.Byte[]") Then
                    Me.DataGridCiudad.Columns.Remove(Me.DataGridCiudad.Columns(icolumna))
                End If
            Next

        End If

        ClassBusquedas.Encabezados(Me.DataGridCiudad, TablaParaBuscar)

    End Sub

    Private Sub FormConsultaCiudad_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Select Case e.KeyData

            Case Keys.Escape
                ' si presionamos la tecla escape 
                Me.Close()
            Case Keys.Enter
                Me.Close()

        End Select


    End Sub

    Private Sub FormConsultaCiudad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        If Not Me.DataGridCiudad.DataSource Is Nothing Then
            Dim sel As DataGridViewSelectedRowCollection = Me.DataGridCiudad.SelectedRows

            If sel.Count > 0 Then

                ' The two indexes count the grid's columns as they stand after Load's removals.
                ' Escape, Enter and ToolStripSalir all end here, so each of them copies the
                ' selected row.
                Me.tb.Text = Convert.ToString(sel(0).Cells(iEncuentra).Value)
                Me.lb.Text = Convert.ToString(sel(0).Cells(iTexto).Value)

            End If

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Buscamos y validamos
        Dim error404 As String = ClassBusquedas.Buscar(Me.comboCriterio, Me.cbBool, TablaParaBuscar, Me.TextBox1.Text, Me.dtpFecha, Me.DataGridCiudad, "")
        ' An empty string means the search succeeded; any other text is shown as the error
        ' message.
        If error404 <> "" Then
            MessageBox.Show(error404, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If


    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' llamamos al evento del click del button1 
        Button1.PerformClick()
    End Sub

    Private Sub comboCriterio_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles comboCriterio.SelectionChangeCommitted

        ClassBusquedas.Cambio(comboCriterio, cbBool, TablaParaBuscar, TextBox1, dtpFecha)

    End Sub
End Class
