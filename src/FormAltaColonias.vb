Imports MySql.Data.MySqlClient
''' <summary>
''' Catalogue of neighbourhoods (colonia) with their postal code, locality and the branch that
''' serves them. Typing a name lists the matches (BusquedaGrid form 29, which fills lbIDColonia,
''' lbIDColoniaSuc and calls BuscarCP); Guardar updates the chosen one or adds a new one.
''' </summary>
Public Class FormAltaColonias
    Dim cnx As New ClassConexion
    Dim cliente As New ClassCliente
    Private WithEvents mClassColonia As BusquedaGrid
    ''' <summary>
    ''' Set by BusquedaGrid before it writes the chosen name, so that TextChanged keeps the ids.
    ''' </summary>
    Public BusquedaGrid As Boolean = False

    Private Sub FormAltaColonias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cnx.LlenarCombo("select * from ciudad where status=1;", cmbLocalidad, "ciudad", "id_ciudad")
        cnx.LlenarCombo("select id_sucursal, nombre from sucursal where status=1;", cmbSucursal, "nombre", "id_sucursal")
        mClassColonia = New BusquedaGrid
        With mClassColonia
            .Iniciar(txtColonia, DataGridBusquedaColonia)
            .AltoLista = 200
            .ColumnaDefault = 2
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 29
        End With
        Limpiar()
    End Sub

    Private Sub Limpiar()
        txtColonia.Text = ""
        lbIDColonia.Text = ""
        lbIDColoniaSuc.Text = ""
        txtCP.Text = ""
        cmbLocalidad.SelectedIndex = -1
        cmbSucursal.SelectedValue = IDSucursal
        txtColonia.Focus()
    End Sub

    Private Sub txtColonia_TextChanged(sender As Object, e As EventArgs) Handles txtColonia.TextChanged
        Try
            If BusquedaGrid = False Then
                ' Typed text is a new colonia until a row is chosen from the list.
                lbIDColonia.Text = ""
                lbIDColoniaSuc.Text = ""
                If txtColonia.Text.Length > 0 Then
                    Dim cmd As MySqlCommand = cnx.creadorSentencia("SELECT c.id_colonia AS NUM, c.id_sucursal, UPPER(c.nombre) AS COLONIA, ci.ciudad AS CIUDAD, cp.cp AS CP FROM colonia c " &
                        " INNER JOIN cp ON (cp.id_cp = c.id_cp AND c.id_cpsucursal = cp.id_sucursalalta) INNER JOIN ciudad ci ON (ci.id_ciudad = cp.id_ciudad) " &
                        " WHERE c.status = 1 AND c.nombre LIKE ?nombre;")
                    cmd.Parameters.AddWithValue("?nombre", "%" & Trim(txtColonia.Text) & "%")
                    Dim dt As New DataTable
                    Dim da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                    mClassColonia.LlenarGrid(dt)
                    mClassColonia.m_DataGridView.Columns(0).Visible = False
                    mClassColonia.m_DataGridView.Columns(1).Visible = False
                    mClassColonia.showList()
                End If
            End If
            BusquedaGrid = False
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtColonia_TextChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Typing while the list has focus goes on into txtColonia, as in FormAltaClientes.
    ''' </summary>
    Private Sub DataGridBusquedaColonia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaColonia.KeyPress
        If Char.IsLetterOrDigit(e.KeyChar) Or e.KeyChar = " "c Then
            txtColonia.Text &= e.KeyChar
        ElseIf e.KeyChar = Convert.ToChar(Keys.Back) And txtColonia.Text.Length > 0 Then
            txtColonia.Text = txtColonia.Text.Substring(0, txtColonia.Text.Length - 1)
        End If
    End Sub

    ''' <summary>
    ''' Fills the postal code, locality and serving branch of the colonia in lbIDColonia/lbIDColoniaSuc.
    ''' </summary>
    Public Sub BuscarCP()
        With cliente
            .id_colonia = lbIDColonia.Text
            .id_coloniasucursal = lbIDColoniaSuc.Text
            .formulario = Me.Name
            .BuscarCP()
            txtCP.Text = .codigopostal
            cmbLocalidad.SelectedValue = .localidad
            cmbSucursal.SelectedValue = .idSucursal
        End With
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If Trim(txtColonia.Text) = "" Or Trim(txtCP.Text) = "" Or cmbLocalidad.SelectedIndex < 0 Or cmbSucursal.SelectedIndex < 0 Then
            ShowMessage.ShowMsg("ESCRIBA LA COLONIA, EL CÓDIGO POSTAL, LA LOCALIDAD Y LA SUCURSAL.", ShowMsgImage.Alert)
            Exit Sub
        End If
        Try
            ' AltaCP reuses an active postal code or adds it for the chosen branch: [id_cp, id_sucursalalta].
            Dim cp As ArrayList = cliente.AltaCP(Trim(txtCP.Text), cmbSucursal.SelectedValue, cmbLocalidad.SelectedValue, Me.Name)
            If cp.Count < 2 Then Exit Sub
            If lbIDColonia.Text = "" Then
                cliente.AltaColonia(Trim(txtColonia.Text), cp(0), Me.Name, IDSucursal, cp(1))
            Else
                Dim cmd As MySqlCommand = cnx.creadorSentencia("UPDATE colonia SET nombre = ?nombre, id_cp = ?cp, id_cpsucursal = ?cpsuc WHERE id_colonia = ?id AND id_sucursal = ?suc;")
                cmd.Parameters.AddWithValue("?nombre", Trim(txtColonia.Text))
                cmd.Parameters.AddWithValue("?cp", cp(0))
                cmd.Parameters.AddWithValue("?cpsuc", cp(1))
                cmd.Parameters.AddWithValue("?id", lbIDColonia.Text)
                cmd.Parameters.AddWithValue("?suc", lbIDColoniaSuc.Text)
                cnx.Conecta()
                cmd.ExecuteNonQuery()
                cnx.Desconecta()
            End If
            ShowMessage.ShowMsg("SE GUARDÓ LA COLONIA.", ShowMsgImage.Info)
            Limpiar()
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "btnGuardar_Click")
        End Try
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Limpiar()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
