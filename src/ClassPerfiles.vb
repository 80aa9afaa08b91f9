' Manages user profiles and their window permissions: it defines the grid table used to edit them,
' keeps the tick boxes of window rows and detail rows consistent, and writes profiles and
' perfildetalle rows through the ClassConexion instance. At run time ValidaPermisos enables or
' disables menu items named "t" plus a window's form name. PermisosVentana either closes a form or
' walks its control tree to disable buttons and hide panels for each window detail. Each reader
' from consulta is closed and Desconecta is called before the next query is opened. Callers set
' sPerfil, sDetalles and iIDPerfil before calling the Alta or Modificacion methods.
Imports MySql.Data.MySqlClient

Public Class ClassPerfiles
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    ''' <summary>
    ''' Shared grid source; it has no columns until CrearVentanaPerfilBaseTable runs.
    ''' </summary>
    Public VentanaPerfilBase As New DataTable("VentanaPerfil")

    ''' <summary>
    ''' ModificacionPerfilBase uses iIDPerfil as its WHERE key; sPerfil and sDetalles supply the
    ''' text for both the insert and the update, and Nothing is sent as an empty string.
    ''' </summary>
    Public iIDPerfil As Integer
    Public sPerfil As String
    Public iIDVentana As Integer
    Public iIDVentanaDetalle As Integer
    Public sDetalles As String

    Public Sub CrearVentanaPerfilBaseTable()
        Try
            ' Checking for ID_VENTANA makes repeated calls harmless, because adding a column name
            ' that already exists throws DuplicateNameException.
            If VentanaPerfilBase.Columns.Contains("ID_VENTANA") = False Then

                With VentanaPerfilBase
                    ' Only seleccion is numeric and holds the tick state; the IDs are stored as
                    ' strings, so the code below compares them as text.
                    .Columns.Add("seleccion", Type.GetType("System.Int32"))
                    .Columns.Add("ID_VENTANA", Type.GetType("System.String"))
                    .Columns.Add("ID_VENTANADETALLES", Type.GetType("System.String"))
                    .Columns.Add("VENTANA", Type.GetType("System.String"))
                    .Columns.Add("NOMBRE", Type.GetType("System.String"))
                    .Columns.Add("BD", Type.GetType("System.String"))
                    .Columns.Add("MODIFICACION", Type.GetType("System.String"))
                End With
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassPerfiles", "CrearArticuloVentaPrecioTable")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassPerfiles", "CrearArticuloVentaPrecioTable")
        End Try
    End Sub

    Public Sub Seleccionar(ByVal Datagrid As DataGridView, e As DataGridViewCellEventArgs, NombreColumna As String)
        Try
            ' Header clicks report RowIndex -1 and have no row to act on.
            If e.RowIndex = -1 Then Exit Sub

            If Datagrid.Columns(e.ColumnIndex).Name = NombreColumna Then
                Dim row As DataGridViewRow = Datagrid.Rows(e.RowIndex)
                ' TryCast gives Nothing if the named column is not a checkbox column.
                Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells(NombreColumna), DataGridViewCheckBoxCell)
                If cell.Value Then
                    ' Reads the current row rather than e.RowIndex, so it relies on the clicked
                    ' cell being the current one. If the grid keeps VentanaPerfilBase's column
                    ' order, column 1 is ID_VENTANA and column 2 is ID_VENTANADETALLES.
                    If Datagrid(2, Datagrid.CurrentRow.Index).Value IsNot DBNull.Value Then
                        Dim iIDCap As Integer = Datagrid(1, Datagrid.CurrentRow.Index).Value
                        ' Ticking a row whose column 2 holds a value also ticks and colours light
                        ' blue every row with the same column 1 value and an empty column 2.
                        ' Example: ticking detail row (7, "12") ticks row (7, "").
                        For i As Integer = Datagrid.Rows.Count - 1 To 0 Step -1
                            If Datagrid.Rows(i).Cells(1).Value.ToString = iIDCap And Datagrid.Rows(i).Cells(2).Value.ToString = "" Then
                                Datagrid.Rows(i).DefaultCellStyle.BackColor = Color.LightBlue
                                Datagrid.Rows(i).Cells(0).Value = True
                            End If
                        Next
                    End If
                Else
                    ' Unticking a row with an empty column 2 unticks every row that shares its
                    ' column 1 value and has a detail value, which is the reverse cascade of the
                    ' branch above.
                    Datagrid.CurrentRow.DefaultCellStyle.BackColor = Color.White
                    If Convert.ToString(Datagrid(2, Datagrid.CurrentRow.Index).Value) = "" Then
                        Dim iIDCap As Integer = Datagrid(1, Datagrid.CurrentRow.Index).Value
                        For i As Integer = Datagrid.Rows.Count - 1 To 0 Step -1
                            If Datagrid.Rows(i).Cells(1).Value.ToString = iIDCap And Datagrid.Rows(i).Cells(2).Value.ToString <> "" Then
                                ' Column 6 is set to 1 on a cascaded row only where column 5
                                ' already equals 1.
                                If CDbl(Datagrid.Rows(i).Cells(5).Value.ToString) = 1 Then
                                    Datagrid.Rows(i).Cells(6).Value = 1
                                End If
                                Datagrid.Rows(i).Cells(0).Value = False
                            End If
                        Next
                    End If
                End If

                ' This runs after either branch and applies the same column 5 to column 6 rule to
                ' the clicked row itself.
                If Datagrid(5, Datagrid.CurrentRow.Index).Value = 1 Then
                    Datagrid(6, Datagrid.CurrentRow.Index).Value = 1
                End If
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassPerfiles", "Seleccionar()")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassPerfiles", "Seleccionar()")
        End Try
    End Sub

    ''' <summary>
    ''' A checkbox edit is otherwise held until the cell loses focus; committing it at once lets
    ''' code that reads cell.Value, such as Seleccionar, see the new tick state.
    ''' </summary>
    Public Sub DatagridCellDirty(ByVal Datagrid As DataGridView)
        If Datagrid.IsCurrentCellDirty Then
            Datagrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Returns whatever manipuladorDatos returns for the insert (called with True), or 0 when it
    ''' throws.
    ''' </summary>
    Public Function AltaPerfilBase() As Integer
        Dim res As Integer
        Try

            ' STATUS is always 1 and FECHAALTA comes from the server clock.
            res = cnx.manipuladorDatos("INSERT into PERFIL set  PERFIL = '" & MySqlHelper.EscapeString(If(sPerfil, "")) & "' , DETALLES  = '" & MySqlHelper.EscapeString(If(sDetalles, "")) & "',  FECHAALTA=NOW(), STATUS = 1;", True)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassPerfiles", "AltaPerfilBase")
            res = 0
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassPerfiles", "AltaPerfilBase")
            res = 0
        End Try
        Return res
    End Function

    ''' <summary>
    ''' An empty IDVentanaDetalle stores a window-level permission; a value stores a permission for
    ''' one detail of that window.
    ''' </summary>
    Public Sub AltaPermisos(IDPerfil As Integer, IDVentana As Integer, Status As Integer, Optional IDVentanaDetalle As String = "")
        Dim sVentanaDetalle As String = ""
        Try
            ' With no detail the ID_VENTANADETALLE column is left out of the INSERT entirely, so
            ' it takes the table's default.
            If IDVentanaDetalle.Length > 0 Then
                sVentanaDetalle = " ID_VENTANADETALLE='" & MySqlHelper.EscapeString(IDVentanaDetalle) & "', "
            End If
            cnx.manipuladorDatos("INSERT into perfildetalle set  ID_PERFIL = " & IDPerfil & " ,  ID_VENTANA = " & IDVentana & " ," & sVentanaDetalle & " STATUS = " & Status & " ;", False)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassPerfiles", "AltaPermisos")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassPerfiles", "AltaPermisos")
        End Try
    End Sub

    Public Sub ModificacionPerfilBase()
        Try
            ' Besides renaming, this sets STATUS back to 1 for the profile.
            cnx.manipuladorDatos("UPDATE PERFIL set  PERFIL = '" & MySqlHelper.EscapeString(If(sPerfil, "")) & "' , ACTUALIZACION=NOW(), DETALLES  = '" & MySqlHelper.EscapeString(If(sDetalles, "")) & "',  STATUS = 1 where ID_PERFIL = " & iIDPerfil & "; ;", False)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassPerfiles", "AltaPerfilBase")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassPerfiles", "AltaPerfilBase")
        End Try
    End Sub

    ''' <summary>
    ''' Matches the row that AltaPermisos would have created for the same arguments.
    ''' </summary>
    Public Sub ModificarPermisos(IDPerfil As Integer, IDVentana As Integer, Status As Integer, Optional IDVentanaDetalle As String = "")
        Dim sVentanaDetalle As String = ""
        Try
            If IDVentanaDetalle.Length > 0 Then
                sVentanaDetalle = "  AND ID_VENTANADETALLE='" & MySqlHelper.EscapeString(IDVentanaDetalle) & "' "
            Else
                ' A window-level row has no detail value, and "= NULL" never matches in SQL, so IS
                ' NULL is needed to target it.
                sVentanaDetalle = " AND ID_VENTANADETALLE IS NULL "
            End If
            cnx.manipuladorDatos("UPDATE perfildetalle set  STATUS = " & Status & " ,  ACTUALIZACION = NOW() WHERE  ID_PERFIL = " & IDPerfil & " AND  ID_VENTANA = " & IDVentana & " " & sVentanaDetalle & ";", False)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassPerfiles", "AltaPermisos")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassPerfiles", "AltaPermisos")
        End Try
    End Sub


    '******************************************************************************************************************************************************
    '**PERMISOS*******************************************************************************************************************************************


    Public Sub ValidaPermisos(ByVal MenuStrip As MenuStrip)
        ' An empty result, meaning no profile for IDUsuario at branch IDUsuarioSuc, leaves the
        ' menu unchanged.
        Dim sIDPerfil As String = cnx.DevolverCAMPO("ClassPerfil", "select P.ID_PERFIL from usuario U inner  join perfil P on  (p.ID_PERFIL = U.ID_PERFIL) where U.ID_USUARIO=" & IDUsuario & " and u.id_SUCURSAL = " & IDUsuarioSuc & " limit 0,1;")
        If sIDPerfil.Length > 0 Then
            ' First pass: for each non-administrative window, the window-level row of this profile
            ' supplies its status, where 1 enables and anything else disables.
            Dim perfil As MySqlDataReader = cnx.consulta(" select /*v.nombre*/ v.formname,pd.status from perfildetalle pd  inner join ventana v on (v.id_ventana = pd.id_ventana)  inner join catalogos cat on (cat.id_catalogos=v.id_catalogo )  where id_perfil=" & sIDPerfil & " and id_ventanadetalle is null and cat.administrativo=0")

            If perfil.HasRows Then
                While perfil.Read
                    cambiarPermisos(MenuStrip, perfil.GetValue(0), True, perfil.GetValue(1))
                End While
            End If
            ' The reader is closed and the connection released before the second query reuses cnx.
            perfil.Close()
            cnx.Desconecta()
            ' Second pass: windows with STATUS=1 that have no window-level row for this profile
            ' are sent with status 0, so their menu items are disabled.
            perfil = cnx.consulta(" SELECT v.FORMNAME,0 AS STATUS FROM  VENTANA V  where v.id_ventana not in  (SELECT  pd.id_ventana FROM perfildetalle PD  INNER join VENTANA V ON (V.ID_VENTANA = PD.ID_VENTANA)   where ID_PERFIL=" & sIDPerfil & " and ID_VENTANADETALLE IS NULL) AND STATUS=1;")
            If perfil.HasRows Then
                While perfil.Read
                    cambiarPermisos(MenuStrip, perfil.GetValue(0), True, perfil.GetValue(1))
                End While
            End If
            perfil.Close()
            cnx.Desconecta()

        End If
    End Sub

    ''' <summary>
    ''' Menu item names are "t" plus the form name. Example: Forma "frmClientes" matches item
    ''' "tfrmClientes". Entrar 1 enables it and any other value disables it.
    ''' </summary>
    Public Sub cambiarPermisos(ByVal Menu As MenuStrip, ByVal Forma As String, ByVal Activa As Boolean, ByVal Entrar As Integer)
        Dim sName As ToolStripMenuItem
        For Each sName In Menu.Items
            If sName.Name = "t" & Forma Then
                If Entrar = 1 Then
                    sName.Enabled = True
                Else
                    sName.Enabled = False
                End If
            End If
            ' Submenus are searched as well, so a name found at any depth is updated.
            If sName.DropDownItems.Count > 0 Then
                CambiarOpcionesMenu(sName.DropDownItems, "t" & Forma, Activa, Entrar)
            End If
        Next
    End Sub

    Private Sub CambiarOpcionesMenu(ByVal colOpcionesMenu As ToolStripItemCollection, ByVal nombre As String, ByVal Activa As Boolean, ByVal Entrar As Integer)
        For Each itemMenu As ToolStripItem In colOpcionesMenu
            ' The exact-type test skips separators, other ToolStripItem kinds and subclasses of
            ' ToolStripMenuItem.
            If itemMenu.GetType Is GetType(ToolStripMenuItem) Then
                If itemMenu.Name = nombre Then
                    If Entrar = 1 Then
                        DirectCast(itemMenu, ToolStripMenuItem).Enabled = True
                    Else
                        DirectCast(itemMenu, ToolStripMenuItem).Enabled = False
                    End If
                End If
                If DirectCast(itemMenu, ToolStripMenuItem).DropDownItems.Count > 0 Then
                    CambiarOpcionesMenu(DirectCast(itemMenu, ToolStripMenuItem).DropDownItems, nombre, Activa, Entrar)
                End If
            End If
        Next
    End Sub

    Public Sub PermisosVentana(ByVal Contenedor As Form)
        ' Both values start as "0", so a user with no window-level row ends up in the no-access
        ' branch below.
        Dim Status As String = 0
        Dim Principal As String = 0
        ' An empty result, meaning the form is not listed or belongs to an administrative catalog,
        ' leaves the form open with every control as it is.
        Dim IDVentana As String = cnx.DevolverCAMPO("classperfiles", "select v.id_ventana  from ventana v inner join catalogos cat on (cat.id_catalogos = v.id_catalogo) where formname='" & MySqlHelper.EscapeString(Contenedor.Name) & "' and cat.administrativo=0;")
        If IDVentana.Length > 0 Then
            ' Only the first matching row is read.
            Dim dtPrincipal As MySqlDataReader = cnx.consulta(" SELECT PD.STATUS,PRINCIPAL FROM PERFILDETALLE PD  INNER JOIN VENTANA V ON (pd.ID_VENTANA=V.ID_VENTANA)  inner join PERFIL P ON (P.ID_PERFIL = PD.ID_PERFIL)  INNER JOIN USUARIO U ON (U.ID_PERFIL = P.ID_PERFIL)  WHERE U.ID_USUARIO=" & IDUsuario & " and u.id_sucursal=" & IDUsuarioSuc & " AND V.ID_VENTANA=" & IDVentana & " AND ID_VENTANADETALLE IS NULL;")
            If dtPrincipal.HasRows Then
                dtPrincipal.Read()
                Status = dtPrincipal.GetValue(0)
                Principal = dtPrincipal.GetValue(1)
            End If
            dtPrincipal.Close()
            cnx.Desconecta()

            ' A string value such as "1" is converted to a number for these comparisons. If
            ' Principal is 1, details are applied whatever Status holds; if Principal is 0, Status
            ' 1 applies details and Status 0 closes the form. Other combinations do nothing.
            If Principal = 0 And Status = 1 Then
                ConsultaPermisosVentana(Contenedor, IDVentana, Status, Principal)
            ElseIf Principal = 1 Then
                ConsultaPermisosVentana(Contenedor, IDVentana, Status, Principal)
            ElseIf Principal = 0 And Status = 0 Then
                ' The message is shown before the form is closed.
                ShowMessage.ShowMsg("NO TIENE PERMISO PARA ACCEDER A ESTA VENTANA", ShowMsgImage.Critical)
                Contenedor.Close()
            End If
        End If
    End Sub

    Private Sub ConsultaPermisosVentana(ByVal Contenedor As Form, ByVal IDVentana As String, ByVal Status As String, ByVal Principal As String)
        ' Applies the status stored for each detail of this window in the user's profile. Names
        ' that are null are skipped, and one control name can be reached more than once if several
        ' rows carry it.
        Dim VentanaDetalle As MySqlDataReader = cnx.consulta("SELECT V.NOMBREOBJETO,pd.status FROM PERFILDETALLE PD   INNER JOIN ventanadetalles V ON (PD.ID_VENTANADETALLE = V.ID_vENTANADETALLES)   INNER JOIN PERFIL P ON (P.ID_PERFIL = PD.ID_PERFIL)  INNER JOIN USUARIO U ON (U.ID_PERFIL = P.ID_PERFIL)  WHERE U.ID_USUARIO = " & IDUsuario & " and u.id_sucursal=" & IDUsuarioSuc & " and v.id_Ventana=" & IDVentana & ";")

        If VentanaDetalle.HasRows Then
            While VentanaDetalle.Read
                If Not VentanaDetalle.GetValue(0) Is DBNull.Value Then
                    RecorrerForm(Contenedor, VentanaDetalle.GetValue(0), VentanaDetalle.GetValue(1))
                End If
            End While
        End If
        VentanaDetalle.Close()
        cnx.Desconecta()

        ' ID_PERFILDETALLE IS NULL keeps only details with no perfildetalle row for this user's
        ' profile, because the left join is limited to that profile. Each of these is passed
        ' with status 0, so its button is disabled and its panel hidden.
        VentanaDetalle = cnx.consulta("select V.NOMBREOBJETO from ventanadetalles v   left join perfildetalle pd on (v.ID_VENTANADETALLES = pd.ID_VENTANADETALLE and pd.ID_PERFIL in (select U.ID_PERFIL from usuario U where U.ID_USUARIO=" & IDUsuario & " and U.id_sucursal=" & IDUsuarioSuc & "))  where v.id_ventana=" & IDVentana & " AND ID_PERFILDETALLE IS NULL")

        If VentanaDetalle.HasRows Then
            While VentanaDetalle.Read
                If Not VentanaDetalle.GetValue(0) Is DBNull.Value Then
                    RecorrerForm(Contenedor, VentanaDetalle.GetValue(0), 0)
                End If
            End While
        End If
        VentanaDetalle.Close()
        cnx.Desconecta()
    End Sub

    ''' <summary>
    ''' Status is an Integer assigned to Enabled, so 0 disables and any other value enables. The
    ''' members are reached through late binding on Object, so each control is matched only by its
    ''' Name.
    ''' </summary>
    Private Sub RecorrerForm(ByVal Contenedor As Object, ByVal Nombre As String, ByVal Status As Integer)
        If TypeOf Contenedor Is Form Then
            For Each ctl As Object In DirectCast(Contenedor, Form).Controls
                ' A name match on a button or ToolStripButton only changes Enabled; its visibility
                ' is left as it is.
                If TypeOf ctl Is ToolStripButton Or TypeOf ctl Is Button Then
                    If ctl.name = Nombre Then
                        ctl.enabled = Status
                    End If
                ElseIf TypeOf ctl Is GroupBox Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is Panel Then
                    ' A matching panel with status 0 is hidden and not searched further. A
                    ' matching panel with another status is searched, but it is not made visible
                    ' again. TypeOf Panel also matches subclasses such as FlowLayoutPanel and
                    ' TableLayoutPanel.
                    If ctl.name = Nombre And Status = 0 Then
                        ctl.visible = False
                    Else
                        RecorrerForm(ctl, Nombre, Status)
                    End If
                ElseIf TypeOf ctl Is TabControl Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is ToolStrip Then
                    RecorrerForm(ctl, Nombre, Status)
                End If
            Next
        ElseIf TypeOf Contenedor Is GroupBox Then
            For Each ctl As Object In DirectCast(Contenedor, GroupBox).Controls
                If TypeOf ctl Is ToolStripButton Or TypeOf ctl Is Button Then
                    If ctl.name = Nombre Then
                        ctl.enabled = Status
                    End If
                ElseIf TypeOf ctl Is GroupBox Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is Panel Then
                    If ctl.name = Nombre And Status = 0 Then
                        ctl.visible = False
                    Else
                        RecorrerForm(ctl, Nombre, Status)
                    End If
                ElseIf TypeOf ctl Is TabControl Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is ToolStrip Then
                    RecorrerForm(ctl, Nombre, Status)
                End If
            Next
        ElseIf TypeOf Contenedor Is Panel Then
            For Each ctl As Object In DirectCast(Contenedor, Panel).Controls
                If TypeOf ctl Is ToolStripButton Or TypeOf ctl Is Button Then
                    If ctl.name = Nombre Then
                        ctl.enabled = Status
                    End If
                ElseIf TypeOf ctl Is GroupBox Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is Panel Then
                    If ctl.name = Nombre And Status = 0 Then
                        ctl.visible = False
                    Else
                        RecorrerForm(ctl, Nombre, Status)
                    End If
                ElseIf TypeOf ctl Is TabControl Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is ToolStrip Then
                    RecorrerForm(ctl, Nombre, Status)
                End If
            Next
        ElseIf TypeOf Contenedor Is TabControl Then
            ' A TabControl is walked through its TabPages, each of which is searched like a
            ' container.
            For Each ctl As Object In DirectCast(Contenedor, TabControl).TabPages
                If TypeOf ctl Is TabPage Then
                    RecorrerForm(ctl, Nombre, Status)
                End If
            Next
        ElseIf TypeOf Contenedor Is ToolStrip Then
            ' ToolStrip items are ToolStripItems, so of the tests below only ToolStripButton can
            ' match here, and items inside drop-down buttons are not reached.
            For Each ctl As Object In DirectCast(Contenedor, ToolStrip).Items
                If TypeOf ctl Is ToolStripButton Or TypeOf ctl Is Button Then
                    If ctl.name = Nombre Then
                        ctl.enabled = Status
                    End If
                ElseIf TypeOf ctl Is GroupBox Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is Panel Then
                    If ctl.name = Nombre And Status = 0 Then
                        ctl.visible = False
                    Else
                        RecorrerForm(ctl, Nombre, Status)
                    End If
                ElseIf TypeOf ctl Is TabControl Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is ToolStrip Then
                    RecorrerForm(ctl, Nombre, Status)
                End If
            Next
        ElseIf TypeOf Contenedor Is TabPage Then
            For Each ctl As Object In DirectCast(Contenedor, TabPage).Controls
                If TypeOf ctl Is ToolStripButton Or TypeOf ctl Is Button Then
                    If ctl.name = Nombre Then
                        ctl.enabled = Status
                    End If
                ElseIf TypeOf ctl Is GroupBox Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is Panel Then
                    If ctl.name = Nombre And Status = 0 Then
                        ctl.visible = False
                    Else
                        RecorrerForm(ctl, Nombre, Status)
                    End If
                ElseIf TypeOf ctl Is TabControl Then
                    RecorrerForm(ctl, Nombre, Status)
                ElseIf TypeOf ctl Is ToolStrip Then
                    RecorrerForm(ctl, Nombre, Status)
                End If
            Next
        End If
    End Sub


End Class
