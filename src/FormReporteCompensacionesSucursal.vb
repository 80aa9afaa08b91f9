Imports MySql.Data.MySqlClient
''' <summary>
''' Builds a branch's inventory-shortage compensation report and lets the user split the resulting
''' charge among that branch's operators. The search button filters active compensations for the
''' session branch by the month and year combos and puts the chosen keys into txtidCompensacion and
''' txtidSucursal. traerCompensaciones then builds a grid with one column per day, and
''' llenadoDeFaltantes derives FALTANTES, COBRO and the txtTotal amount. The records button opens
''' panelUsuarios with the operators grid, which llenarusuario fills at the end of the report load.
''' btnGuardar checks the entered amounts against txtTotal and writes one faltante row per operator.
''' </summary>
Public Class FormReporteCompensacionesSucursal
    ' Este formulario carga la información del reporte de faltantes de inventario que fueron capturados en la
    '-------------------------------------------------------------------------------------------------------------------	
    '												VARIABLES GLOBALES
    '-------------------------------------------------------------------------------------------------------------------
    Dim cnx As New ClassConexion
    ''' <summary>
    ''' Shared helper used for date conversion, grid colouring, Excel export and centring the
    ''' operators panel.
    ''' </summary>
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario
    ''' <summary>
    ''' Declared WithEvents so cellTextBox_KeyPress follows whichever editing control
    ''' gridUsuarios_EditingControlShowing last assigned here.
    ''' </summary>
    Dim WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    '-------------------------------------------------------------------------------------------------------------------	
    '												MANEJO DE FORMULARIOS
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub FormReporteCompensaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Value 0 stands for every month; TSBuscar_Click adds no month filter when this value is
        ' 0.
        cnx.LlenarCombo("SELECT 0 AS num_mes, 'TODOS LOS MESES' AS mes  UNION SELECT 1 AS num_mes, 'ENERO' AS mes UNION SELECT 2 AS num_mes, 'FEBRERO' AS mes UNION SELECT 3 AS num_mes, 'MARZO' AS mes UNION SELECT 4 AS num_mes, 'ABRIL' AS mes UNION SELECT 5 AS num_mes, 'MAYO' AS mes UNION SELECT 6 AS num_mes, 'JUNIO' AS mes UNION SELECT 7 AS num_mes, 'JULIO' AS mes UNION SELECT 8 AS num_mes, 'AGOSTO' AS mes UNION SELECT 9 AS num_mes, 'SEPTIEMBRE' AS mes UNION SELECT 10 AS num_mes, 'OCTUBRE' AS mes UNION SELECT 11 AS num_mes, 'NOVIEMBRE' AS mes UNION SELECT 12 AS num_mes, 'DICIEMBRE' AS mes", cmbMes, "mes", "num_mes")
        cmbMes.SelectedValue = fecha.Month
        ' The literal first row uses its text as both display and value, so TSBuscar_Click
        ' compares SelectedValue against that exact text to skip the year filter.
        cnx.LlenarCombo("SELECT 'TODOS LOS AÑOS' AS year union SELECT DISTINCT YEAR(fechaalta) AS year FROM compensacion;", cmbAno, "year", "year")
        cmbAno.SelectedValue = fecha.Year
    End Sub

    ''' <summary>
    ''' Builds the report grid: column 0 id_articulo, column 1 PRODUCTO, column 2 COSTO, then one
    ''' column per day of the compensation period, then FALTANTES and COBRO.
    ''' </summary>
    Private Sub traerCompensaciones()
        Dim fechainicio As Date, fechafinal As Date
        Dim taInventarios As New DataTable("Compensaciones")
        Dim camposCompensados As String = "", fechaquery As String = "", idsucursalcompensacion As String = ""
        Dim dtFecha As New DataTable

        Try
            gridInventarios.DataSource = Nothing
            taInventarios.Clear()
            taInventarios.Columns.Clear() ' LIMPIA LAS COLUMNAS PARA ASI PODER CARGAR DINÁMICAMENTE LAS FECHAS

            If fechainicio.Date > fechafinal.Date Then
                ShowMessage.ShowMsg("Verifique las fechas de la compensación", ShowMsgImage.Alert)
                Exit Sub
            End If

            ' Reads the compensated branch and the period for the selected keys; with limit 1 the
            ' loop below runs at most once.
            dtFecha = cnx.DataTable("select id_sucursalcompensacion,fechainicio,fechafinal from compensacion where id_compensacion='" & Trim(txtidCompensacion.Text) & "' and id_sucursal='" & Trim(txtidSucursal.Text) & "' limit 1;")
            If dtFecha.Rows.Count <= 0 Then
                ShowMessage.ShowMsg("No hay datos de la compensacion que desea consultar.", ShowMsgImage.Alert)
                Exit Sub
            Else
                For Each rwFechas As DataRow In dtFecha.Rows
                    ' This branch decides which inventory rows appear in the report, not the
                    ' branch typed in txtidSucursal.
                    idsucursalcompensacion = rwFechas(0)
                    fechainicio = CDate(rwFechas(1))
                    fechafinal = CDate(rwFechas(2))
                Next
            End If

            ' Adds one correlated subquery column per calendar day, both ends included; a
            ' three-day period yields three columns, each headed with its date in dd-MM-yyyy form.
            While fechainicio.Date <= fechafinal.Date
                fechaquery = funciones.ConvertirFechaaMysql(fechainicio.Date)
                ' Returns the captured quantity for that article and day from active header and
                ' detail rows, or NULL when nothing was captured; later code treats NULL as "no
                ' shortage that day".
                camposCompensados = camposCompensados & ", (SELECT cd.CANTIDAD FROM compensacion as c INNER JOIN compensaciondetalle as cd    ON (c.ID_COMPENSACION = cd.ID_COMPENSACION and c.ID_SUCURSAL = cd.ID_COMPENSACIONSUCURSAL)  WHERE c.id_compensacion='" & txtidCompensacion.Text & "' and c.id_sucursal='" & txtidSucursal.Text & "' and  c.ID_SUCURSALCOMPENSACION = i.id_sucursal AND cd.ID_ARTICULO = i.id_articulo AND date(FECHACOMPENSACION) = '" & fechaquery & "' and cd.STATUS=1 and c.status=1) as '" & fechainicio.ToString("dd-MM-yyyy") & "' "
                fechainicio = fechainicio.AddDays(1)
            End While

            ' Lists only active articles stocked at the compensated branch that have cobro=1,
            ' ordered by clave; COSTO comes from the first matching detail row and is NULL when
            ' the article has none.
            taInventarios = cnx.DataTable("SELECT a.id_articulo, a.nombre as PRODUCTO,(SELECT costo FROM compensaciondetalle WHERE id_articulo = a.id_articulo and id_compensacionsucursal ='" & txtidSucursal.Text & "' and id_compensacion = '" & txtidCompensacion.Text & "' limit 1  ) as COSTO " & camposCompensados & " FROM inventario i INNER JOIN articulo a   ON (a.id_articulo = i.id_articulo)  WHERE i.id_sucursal='" & idsucursalcompensacion & "' and i.status=1 and a.status=1 and a.cobro=1 ORDER BY a.clave asc;")
            If taInventarios.Rows.Count > 0 Then
                ' Appends an empty row labelled TOTALES; the row loops elsewhere stop at RowCount
                ' - 2, so the last grid row is not summed or coloured.
                taInventarios.Rows.Add()
                taInventarios.Rows(taInventarios.Rows.Count - 1)(1) = "TOTALES"
                gridInventarios.DataSource = taInventarios
                ' FALTANTES and COBRO are added after the day columns, so day columns run from
                ' index 3 to ColumnCount - 3, the range both row loops use.
                If Not taInventarios.Columns.Contains("FALTANTES") Then
                    taInventarios.Columns.Add("FALTANTES", Type.GetType("System.Double"))
                End If
                If Not taInventarios.Columns.Contains("COBRO") Then
                    taInventarios.Columns.Add("COBRO", Type.GetType("System.Double"))
                End If
                ' Must follow the two column additions because it writes those columns by name.
                llenadoDeFaltantes()

                ' Starts at the first day column, so every day column plus FALTANTES and COBRO is
                ' right-aligned.
                Dim cont As Integer = 3
                With Me.gridInventarios
                    If .RowCount > 0 Then
                        ' The id stays hidden but frozen with PRODUCTO and COSTO, keeping the
                        ' article and cost visible while scrolling across many day columns.
                        .Columns(0).Visible = False
                        .Columns(0).Frozen = True
                        .Columns(1).Frozen = True
                        .Columns(2).Frozen = True
                        .Columns(1).MinimumWidth = 250
                        .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


                        While cont <= (.Columns.Count - 1)
                            .Columns(cont).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            cont += 1
                        End While

                        ' Turning off header sorting keeps the appended TOTALES row in last place.
                        For contador As Integer = 0 To .Columns.Count - 1
                            .Columns.Item(contador).SortMode = DataGridViewColumnSortMode.NotSortable
                        Next contador
                    End If
                End With
                funciones.AlternarColoresGrid(gridInventarios)
                colorearceldas()
                gridInventarios.Focus()
                ' Loading the operators here gives gridUsuarios rows, which TSRegistros_Click
                ' requires before it will open the panel.
                llenarusuario()
            End If
        Catch ex As Exception
            ' Failures are only logged; the grid can stay empty without any message to the user.
            cnx.Log(ex.Message, Me.Name, "traerCompensaciones()")
        End Try
    End Sub

    ''' <summary>
    ''' Lists active operators assigned to the session branch whose user type is cashier, STIMER or
    ''' a branch coordinator; importe starts at 0.0 and is the editable column 3 read by
    ''' btnGuardar_Click.
    ''' </summary>
    Sub llenarusuario()
        Try
            gridUsuarios.DataSource = cnx.DataTable("select u.id_usuario,u.id_sucursal,concat(u.nombre,' ',ifnull(u.apellido,'')) as operativo, 0.0 as importe from usuario u inner join usuariosucursal us on us.id_usuario=u.id_usuario and us.id_usuariosucursalalta=u.id_sucursal  inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) where u.status=1 and us.status=1 and us.id_sucursal='" & IDSucursal & "' AND (TU.cajero=1 or STIMER=1 /*OR REPARTIDOR=1*/ OR COORDINADORSUCURSAL=1 OR COORDINADORSUCURSALSUPLENTE=1);")
            funciones.AlternarColoresGrid(gridUsuarios)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenarusuario()")
        End Try
    End Sub

    ''' <summary>
    ''' Marks in orange-red every day cell holding a captured quantity, skipping FALTANTES, COBRO
    ''' and the last row.
    ''' </summary>
    Private Sub colorearceldas()
        Dim row As Integer
        Dim Column As Integer
        Try
            row = 0
            Do While row <= (Me.gridInventarios.Rows.Count - 2)
                Column = 3
                Do While Column <= (Me.gridInventarios.ColumnCount - 3)
                    If Not Me.gridInventarios.Rows(row).Cells(Column).Value Is DBNull.Value Then
                        gridInventarios.Rows(row).Cells(Column).Style.BackColor = Color.OrangeRed
                        gridInventarios.Rows(row).Cells(Column).Style.ForeColor = Color.White
                    End If
                    Column = Column + 1
                Loop
                row = row + 1
            Loop
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "colorearceldas()")
        End Try
    End Sub

    ''' <summary>
    ''' For each row, adds up the day quantities into FALTANTES and sets COBRO to FALTANTES times
    ''' COSTO rounded to 2 places; quantities 2 and 1.5 at cost 10 give FALTANTES 3.5 and COBRO
    ''' 35.00.
    ''' </summary>
    Private Sub llenadoDeFaltantes()
        Dim Faltante As Double = 0.0
        Dim totaldecobro As Double = 0.0
        Dim Row As Integer
        Dim Column As Integer
        Try
            txtTotal.Text = "0.00"
            Row = 0
            Do While Row <= (Me.gridInventarios.RowCount - 2)
                Column = 3
                Do While Column <= (Me.gridInventarios.ColumnCount - 3)
                    If Not gridInventarios.Rows(Row).Cells(Column).Value Is DBNull.Value Then
                        Faltante = (Faltante + gridInventarios.Rows(Row).Cells(Column).Value)
                    Else
                        gridInventarios.Item("FALTANTES", Row).Value = 0
                    End If
                    Column = Column + 1
                Loop
                gridInventarios.Item("FALTANTES", Row).Value = Faltante
                ' Rows with no COSTO get no COBRO and add nothing to the total.
                If Not gridInventarios.Item("COSTO", Row).Value Is DBNull.Value Then
                    gridInventarios.Item("COBRO", Row).Value = Math.Round(Faltante * gridInventarios.Item("COSTO", Row).Value, 2)
                    totaldecobro = (totaldecobro + gridInventarios.Item("COBRO", Row).Value)
                End If
                ' Reset so each row's shortage starts from zero.
                Faltante = 0.0
                ' Writes the running total into the last cell of the last row (the COBRO column)
                ' on every pass, so after the final row it holds the full sum.
                gridInventarios.Rows.Item(gridInventarios.Rows.Count - 1).Cells(gridInventarios.Columns.Count - 1).Value = Math.Round(totaldecobro, 2)
                ' txtTotal is the amount btnGuardar_Click later requires the operators' amounts to
                ' cover.
                txtTotal.Text = Math.Round(totaldecobro, 2)
                Row = Row + 1
            Loop
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenadoDeFaltantes()")
        End Try
    End Sub

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Colours are reapplied after any sort because they are kept per cell.
    ''' </summary>
    Private Sub gridInventarios_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridInventarios.Sorted
        colorearceldas()
    End Sub

    Private Sub TSExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSExcel.Click
        If gridInventarios.RowCount > 0 Then
            funciones.GuardarExcel(ProgressBarAreas, gridInventarios, lblPorcentaje)
        End If
    End Sub

    ''' <summary>
    ''' Searches compensations and, once one is picked, loads its report.
    ''' </summary>
    Private Sub TSBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBuscar.Click
        Try
            ' FUNCION PARA ENCONTRAR UNA COMPENSACION
            Dim filtrosExtras As String = ""

            Dim dtCompensacion As DataTable
            Dim sqlBuscarCompensacion As String

            ' The operators panel belongs to the previous selection, so it is hidden before a new
            ' search.
            If panelUsuarios.Visible Then
                panelUsuarios.Visible = False
            End If

            ' Clearing the keys first means the check before traerCompensaciones only passes when
            ' MuestraUsuario fills txtidSucursal during this search.
            txtidCompensacion.Text = ""
            txtidSucursal.Text = ""
            txtidsucursalcompensacion.Text = ""
            ' Only active compensations whose compensated branch is the session branch are listed,
            ' with period, registration date and branch name for the user to choose from.
            sqlBuscarCompensacion = "SELECT c.id_compensacion,c.id_sucursal,CONCAT(u.nombre,' ' ,u.apellido) as Nombre, concat(date_format(c.fechainicio,'%d/%m/%Y'),'-',date_format(c.fechafinal,'%d/%m/%Y')) as 'Periodo', date_format(c.fechaalta,'%d/%m/%Y') as 'Fecha Alta',s.nombre as 'Sucursal' FROM compensacion c INNER JOIN sucursal s ON (s.id_sucursal = c.id_sucursalcompensacion) INNER JOIN usuario u ON (u.id_usuario = c.id_usuario) WHERE c.status=1 and c.id_sucursalcompensacion='" & IDSucursal & "' "
            If cmbMes.SelectedValue > 0 Then
                filtrosExtras += " and month(c.fechaalta) = '" & cmbMes.SelectedValue & "' "
            End If
            ' Compared against the literal first-row text because that row's value is its caption.
            If cmbAno.SelectedValue <> "TODOS LOS AÑOS" Then
                filtrosExtras += " and year(c.fechaalta) = '" & cmbAno.SelectedValue & "' "
            End If

            'SE LE CONCATENAN LOS FILTROS EXTRAS
            sqlBuscarCompensacion = sqlBuscarCompensacion + filtrosExtras
            dtCompensacion = cnx.DataTable(sqlBuscarCompensacion)

            If dtCompensacion.Rows.Count > 0 Then
                ' txtidCompensacion and txtidSucursal passed here are the fields
                ' traerCompensaciones reads afterwards.
                ClassBusquedas.MuestraUsuario(dtCompensacion, txtidCompensacion, txtidSucursal, lbfechafinal, 0, 1, 0, Me, 5, True)

                If txtidSucursal.Text <> "" Then
                    traerCompensaciones()
                End If
            Else
                ShowMessage.ShowMsg("No hay registros de faltantes", ShowMsgImage.Info)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormReporteCompensaciones - btnBuscarCompensacion_Click_")
        End Try
    End Sub

    ''' <summary>
    ''' F1 searches, F5 opens the operators panel, and Escape closes that panel if it is open or
    ''' otherwise closes the form.
    ''' </summary>
    Private Sub FormReporteCompensacionesSucursal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If TSBuscar.Enabled And TSBuscar.Visible Then
                    TSBuscar.PerformClick()
                End If
            Case Keys.F5
                If TSRegistros.Enabled And TSRegistros.Visible Then
                    TSRegistros.PerformClick()
                End If
            Case Keys.Escape
                If panelUsuarios.Visible Then
                    panelUsuarios.Visible = False
                Else
                    TSSalir.PerformClick()
                End If
        End Select
    End Sub

    Private Sub FormReporteCompensacionesSucursal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtTotal.Text = "0.00"
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        panelUsuarios.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the charge split: the sum of the positive amounts must be above zero and at least
    ''' txtTotal. With a total of 35.00, amounts 20 and 10 (30) are rejected, while 20 and 15 are
    ''' accepted.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Try
            Dim importedecobro As Decimal = 0.0
            If gridUsuarios.Rows.Count <= 0 Then
                Exit Sub
            End If

            For Each rw As DataGridViewRow In gridUsuarios.Rows
                ' Blank and non-positive amounts are left out of the sum and are not inserted
                ' below.
                If Not rw.Cells(3).Value Is DBNull.Value Then
                    If rw.Cells(3).Value > 0 Then
                        importedecobro = importedecobro + rw.Cells(3).Value
                    End If
                End If
            Next
            If importedecobro <= 0 Then
                ShowMessage.ShowMsg("El importe de faltantes a cobrar por cada operativo" & vbNewLine & "no puede ser menor o igual a cero.", ShowMsgImage.Alert)
                gridUsuarios.Focus()
                Exit Sub
            End If
            If CDec(txtTotal.Text) > importedecobro Then
                ShowMessage.ShowMsg("EL total de cobro de faltantes no puede ser menor " & vbNewLine & "al importe total de todos los operativos." & vbNewLine & "Verifique los importes por favor.", ShowMsgImage.Alert)
                gridUsuarios.Focus()
                Exit Sub
            End If

            ' Stops here unless the user confirms, because the message states the saved rows
            ' cannot be changed later.
            If ShowMessage.ShowMsg("Una vez guardada la información no podrá ser modificada," & vbNewLine & "Verifique que los datos sean correctos por favor.", "¿Desea Continuar?", ShowMsgButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' Each insert is a separate call: one faltante row per operator with a positive
            ' amount, tipofaltante=2 and cobrado=0, linked to the selected compensation keys.
            For Each rw As DataGridViewRow In gridUsuarios.Rows
                If Not rw.Cells(3).Value Is DBNull.Value Then
                    If rw.Cells(3).Value > 0 Then
                        cnx.manipuladorDatos("insert into faltante set id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                            "cantidad='" & rw.Cells(3).Value & "', " & _
                                                            "id_usuario='" & rw.Cells(0).Value & "', " & _
                                                            "id_usuariosucursal='" & rw.Cells(1).Value & "', " & _
                                                            "id_sucursalfaltante='" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                            "observacionfaltante='COBRO DE FALTANTE DE INVENTARIO', tipofaltante=2,fechafaltante=now(), " & _
                                                            "cobrado=0, fechaalta=now(),status=1, id_compensacion='" & txtidCompensacion.Text & "', " & _
                                                            "id_compensacionsucursal='" & txtidSucursal.Text & "';", False)
                    End If
                End If
            Next
            ShowMessage.ShowMsg("Se guardó la información con éxito", ShowMsgImage.Confirm)
            panelUsuarios.Visible = False
            cmbAno.Focus()
            ' Clearing the report forces a new search before another save.
            gridInventarios.DataSource = Nothing
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnGuardar_Click")
        End Try

    End Sub

    ''' <summary>
    ''' If faltante rows already exist for this compensation, shows their summed amounts per
    ''' operator and disables saving so the same shortage is not charged twice; otherwise reloads
    ''' the editable list with zero amounts.
    ''' </summary>
    Private Sub TSRegistros_Click(sender As Object, e As EventArgs) Handles TSRegistros.Click
        If panelUsuarios.Visible Then
            Exit Sub
        End If
        ' gridUsuarios only has rows after a report has loaded, so the button does nothing before
        ' a search.
        If gridUsuarios.RowCount > 0 Then
            If cnx.devolverRegistro(Me.Name, "select id_faltante from faltante where id_compensacion='" & Trim(txtidCompensacion.Text) & "' and id_compensacionsucursal='" & Trim(txtidSucursal.Text) & "' and status=1;") = True Then
                ' Groups by user and user branch together, so the same user id under different
                ' branches stays on separate lines.
                Me.gridUsuarios.DataSource = cnx.DataTable("select u.id_usuario,u.id_sucursal,concat(u.nombre,' ',ifnull(u.apellido,'')) as operativo, sum(f.cantidad) as importe from faltante f inner join usuario u on u.id_usuario=f.id_usuario and u.id_sucursal=f.id_usuariosucursal where f.id_compensacion='" & Trim(txtidCompensacion.Text) & "' and f.id_compensacionsucursal='" & Trim(txtidSucursal.Text) & "' and f.status=1 group by concat(u.id_usuario,'-',u.id_sucursal);")
                btnGuardar.Enabled = False
            Else
                llenarusuario()
                btnGuardar.Enabled = True
            End If
            funciones.Centrar(panelUsuarios)
            panelUsuarios.Visible = True
            gridUsuarios.Focus()
        End If
    End Sub

    '************Declaraciones para que solo se capturen numeros en la datagrid y se hagan los cambios************
    Private Sub gridUsuarios_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles gridUsuarios.CurrentCellDirtyStateChanged
        ' Commits each change right away so the amount in column 3 is already in the cell when
        ' btnGuardar_Click reads it.
        Try
            If gridUsuarios.IsCurrentCellDirty Then
                gridUsuarios.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "gridUsuarios_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridUsuarios_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    Private Sub gridUsuarios_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles gridUsuarios.EditingControlShowing
        Dim style As DataGridViewCellStyle
        Try
            ' TryCast yields Nothing for editors that are not text boxes, and the KeyPress handler
            ' then never fires for them.
            cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            style = e.CellStyle
            With style
                .Font = New Font(style.Font.FontFamily, 10, System.Drawing.FontStyle.Bold)
                .BackColor = Color.Beige
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridInventarioFisico_EditingControlShowing")
        End Try
    End Sub
    ''' <summary>
    ''' Lets the amount column accept only digits, control keys and a single decimal point.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBox.KeyPress
        Dim columnaactiva As Integer = gridUsuarios.CurrentCell.ColumnIndex
        Dim txtBox As TextBox = TryCast(sender, TextBox)
        Try
            'ESTO SE VALIDA SOLO PARA LA COLUMNA CON EL INDICE 3 QUE ES LA COLUMNA QU GUARDA LA CANTIDAD
            If columnaactiva = 3 Then

                Dim ok As Boolean
                Dim SM As String
                Dim dp As Boolean
                Dim key As Char

                If txtBox Is Nothing Then
                    e.Handled = True
                    Exit Sub
                End If
                SM = Nothing

                key = e.KeyChar

                ' A point typed into an empty box is replaced by the keystrokes "0" and "."; the
                ' sent "." comes back through this handler when the text is "0" and is accepted.
                If key = "." Then

                    SM = "."
                    If txtBox.TextLength = 0 Then
                        SendKeys.Send("{0}")
                        SendKeys.Send("{" & SM & "}")
                        e.Handled = True
                        Exit Sub
                    End If
                    dp = True
                    ok = True

                Else

                    Dim isNum, isCtrl As Boolean

                    isNum = Char.IsDigit(e.KeyChar)

                    isCtrl = Char.IsControl(e.KeyChar)

                    If (isNum Or isCtrl) Then

                        ok = True

                    Else

                        e.Handled = True
                        Exit Sub

                    End If

                End If

                ' When the whole text is selected, a printable key clears it first so the new
                ' character replaces the old value.
                If (ok And txtBox.SelectionLength = txtBox.TextLength And Not Char.IsControl(e.KeyChar)) Then

                    txtBox.Text = String.Empty

                End If

                If dp Then

                    ' After that clearing, a point in an empty box is again turned into "0.".
                    If (txtBox.Text.Length <= 0 And SM = ".") Then
                        SendKeys.Send("{0}")
                        SendKeys.Send("{" & SM & "}")
                        e.Handled = True
                        Exit Sub

                    End If
                    ' A second decimal point is rejected.
                    If (txtBox.Text.IndexOf(SM) >= 0) Then

                        e.Handled = True
                        Exit Sub

                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cellTextBox_KeyPress")
        End Try

    End Sub
End Class
