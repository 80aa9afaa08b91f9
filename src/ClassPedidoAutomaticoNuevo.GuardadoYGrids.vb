' Saves the automatic order held in two grids and defines those grids' columns. GuardarPedido and
' GuardarPedidoEspecial each first ask the database whether an unsent, unfilled order already
' exists today for SucursalProveedor. Only when none does do they create a header through
' inventario.AltaPedido and then one detail per article row through AltaPedidoDetalle, reading
' cells by the column names that CargarGrid and CargarGridEspecial give the grids. The shared
' field especial is set at the start of each save and handed to inventario as the header's flag.
' Both saves clear the special grid at the end, so anything that reads those rows must do so
' before either save runs.
Imports MySql.Data.MySqlClient

Partial Public Class ClassPedidoAutomaticoNuevo


	Private cnx As ClassConexion
	Private funciones As ClassFunciones
	''' <summary>
	''' The saves load its properties before each AltaPedido and AltaPedidoDetalle call.
	''' </summary>
	Private inventario As ClassInventario
	''' <summary>
	''' Supplier branch id, concatenated into both pending-order queries and copied to
	''' iID_SUCURSALPEDIDO for each new header.
	''' </summary>
	Public SucursalProveedor As Integer
	Private DatagridPedidos As DataGridView
	Private DatagridPedidosEspecial As DataGridView
	''' <summary>
	''' Set to 0 by GuardarPedido and to 1 by GuardarPedidoEspecial, then passed as
	''' inventario.Especial, so whichever save ran last decides its value.
	''' </summary>
	Private especial As Integer
	''' <summary>
	''' Holds whatever AltaPedido last returned inside GuardarPedido, including 0 or less; it stays
	''' unchanged when the pending check finds an existing order.
	''' </summary>
	Private ID_PEDIDO As Integer
	Public Detergente As Boolean = False
	Private id_sucursaltmp As Integer
	Private mensajeSucursal As String
	Private dt_pedidotmp As New DataTable
	Private Enum TipoAumento
		Porcentaje = 1
		Cantidad = 2
	End Enum

	''' <summary>
	''' Saves the regular order as one header plus one detail per row with a non-zero article. Any
	''' exception is logged and not rethrown, so callers get no signal of failure.
	''' </summary>
	Private Sub GuardarPedido(Enviado As Boolean)
		'ID_SUCURSALPEDIDO, FECHAALTA, CANTIDADPEDIDA, ENVIADO, SURTIDO, ID_ARTICULO, CANTIDADSUGERIDA, CANTIDADTOTAL, RANGO, ESPECIAL)
		Dim regtotales As Integer
		Dim enviadoaux As Integer = Nothing
		Dim EnviadoS As String = ""
		' Reset to 0 before the early exit, so even a skipped save leaves especial marking a
		' regular order.
		especial = 0
		' RowCount - 1 = 0 means a grid holds exactly one row, and the save is skipped only when
		' both grids do. Example: with 1 regular row and 3 special rows the save continues and,
		' through the ElseIf below, stores the special rows under this regular header.
		If DatagridPedidos.RowCount - 1 = 0 And DatagridPedidosEspecial.RowCount - 1 = 0 Then Exit Sub
		Try
			If Enviado Then enviadoaux = 1

			' The pending-order check does not filter on ESPECIAL, so a special order still
			' pending today for this supplier also blocks a regular one.
			' "Today" comes from the database clock, while the header timestamp below comes from
			' this machine's clock.
			If cnx.devolverRegistro("", "SELECT ID_PEDIDOSUCURSAL,ENVIADO,STATUS,SURTIDO,FECHAALTA FROM pedidosucursal WHERE DATE(FECHAALTA) = DATE(NOW()) AND ID_SUCURSALPEDIDO= " & SucursalProveedor & " and status=1 and enviado = 0 and surtido=0 and extra=0;") = False Then
				With inventario
					' The header timestamp comes from the local clock, formatted by funciones
					' before it is handed over.
					.FechaRegistroPedido = funciones.ConvertirFechaHoraaMysql(Now)
					.iID_SUCURSALPEDIDO = SucursalProveedor
					.Especial = especial
					' The return value is taken as the new header id; 0 or less means no header,
					' and no detail is written.
					ID_PEDIDO = .AltaPedido(1, 0, 0)
					If ID_PEDIDO > 0 Then
						'Se guarda el encabezado del pedido

						If DatagridPedidos.Rows.Count > 1 Then

							' Runs only when the regular grid has more than one row; the special
							' grid is then not saved here even if it has rows, and it is cleared
							' at the end anyway.
							For Each row As DataGridViewRow In DatagridPedidos.Rows
								.iID_PEDIDOSUCURSAL = ID_PEDIDO
								' Rows whose article cell is 0 or empty, such as a blank row, are
								' skipped; VB's Or does not short-circuit, so both comparisons are
								' always evaluated.
								If row.Cells("ID_ARTICULO").Value = 0 Or row.Cells("ID_ARTICULO").Value = Nothing Then Continue For
								'se guarda el detalle del pedido
								.iID_ARTICULO = CType(row.Cells("id_articulo").Value, Integer)
								' Empty increment cells are written back as 0 into the grid
								' itself, not only into the saved values.
								If row.Cells("aumento").Value = Nothing Then row.Cells("aumento").Value = 0
								If row.Cells("aumento1").Value = Nothing Then row.Cells("aumento1").Value = 0
								' Both the ordered and the suggested quantity come from aumento,
								' while aumento1 alone feeds the total. Example: aumento 12 and
								' aumento1 15 save quantity 12, suggested 12 and total 15.
								.dCANTIDAD = CType(row.Cells("aumento").Value, Decimal)
								.sUnidad = row.Cells("unidad").Value
								.dCANTIDADSUGERIDA = CType(row.Cells("aumento").Value, Decimal)
								.dCANTIDADTOTAL = CType(row.Cells("aumento1").Value, Decimal)
								.dRango = CType(row.Cells("rango").Value, Decimal)

								' One insert per row, so if a later row's conversion throws, the
								' Catch logs it and the header keeps only the details stored
								' before that row.
								.AltaPedidoDetalle(1)
							Next
						ElseIf DatagridPedidosEspecial.Rows.Count > 0 Then

							' Fallback for a regular save started with only special rows: they are
							' stored under this header, whose Especial flag is 0.
							For Each row As DataGridViewRow In DatagridPedidosEspecial.Rows
								.iID_PEDIDOSUCURSAL = ID_PEDIDO
								If row.Cells("ID_ARTICULO").Value = 0 Or row.Cells("ID_ARTICULO").Value = Nothing Then Continue For
								'se guarda el detalle del pedido
								.iID_ARTICULO = CType(row.Cells("id_articulo").Value, Integer)
								If row.Cells("aumento").Value = Nothing Then row.Cells("aumento").Value = 0
								If row.Cells("aumento1").Value = Nothing Then row.Cells("aumento1").Value = 0
								.dCANTIDAD = CType(row.Cells("aumento").Value, Decimal)
								.sUnidad = row.Cells("unidad").Value
								.dCANTIDADSUGERIDA = CType(row.Cells("aumento").Value, Decimal)
								.dCANTIDADTOTAL = CType(row.Cells("aumento1").Value, Decimal)
								.dRango = CType(row.Cells("rango").Value, Decimal)

								.AltaPedidoDetalle(1)
							Next
						End If

					Else
						' AltaPedido returned no id, so the event is logged and no detail is
						' written.
						cnx.Log("Pedido En cero", "", "GuardarPedidoNormal")
					End If

				End With
			Else
				'PEDIDO YA ENVIADO NO ES NECESARIO AGREGARLO
			End If
			' Runs after a save and also when a pending order already existed, so special rows are
			' discarded in both cases; it is skipped only when an exception jumps to a Catch.
			DatagridPedidosEspecial.Rows.Clear()
		Catch ex As MySqlException
			cnx.Log(ex.Message, "", "GuardarPedido(" & Enviado & ")")
		Catch ex As Exception
			cnx.Log(ex.Message, "", "GuardarPedido(" & Enviado & ")")
		End Try
	End Sub

	''' <summary>
	''' Saves only the special grid under its own header flagged 1. Its pending check filters on
	''' especial=1, so a pending regular order today does not block it.
	''' </summary>
	Private Sub GuardarPedidoEspecial(Enviado As Boolean)
		'ID_SUCURSALPEDIDO, FECHAALTA, CANTIDADPEDIDA, ENVIADO, SURTIDO, ID_ARTICULO, CANTIDADSUGERIDA, CANTIDADTOTAL, RANGO, ESPECIAL)
		Dim idPedidoEspecial As Integer
		Dim enviadoaux As Integer = 0
		Dim EnviadoS As String = ""
		especial = 1
		' Exits when the special grid has exactly one row, whatever the regular grid holds.
		If DatagridPedidosEspecial.RowCount - 1 = 0 Then Exit Sub
		Try
			If Enviado Then enviadoaux = 1

			If cnx.devolverRegistro("", "SELECT ID_PEDIDOSUCURSAL,ENVIADO,STATUS,SURTIDO,FECHAALTA FROM pedidosucursal WHERE DATE(FECHAALTA) = DATE(NOW()) AND ID_SUCURSALPEDIDO= " & SucursalProveedor & " and status=1 and enviado = 0 and surtido=0 and extra=0 and especial=1;") = False Then
				With inventario
					.FechaRegistroPedido = funciones.ConvertirFechaHoraaMysql(Now)
					.iID_SUCURSALPEDIDO = SucursalProveedor
					.Especial = especial
					' Here the new id is kept in idPedidoEspecial, and ID_PEDIDO keeps whatever
					' GuardarPedido last set.
					idPedidoEspecial = .AltaPedido(1, 0, 0)
					' There is no row-count branch here: every row of the special grid is visited,
					' and rows whose article is 0 or empty are skipped.
					If idPedidoEspecial > 0 Then
						'Se guarda el encabezado del pedido
						For Each row As DataGridViewRow In DatagridPedidosEspecial.Rows
							.iID_PEDIDOSUCURSAL = idPedidoEspecial
							If row.Cells("ID_ARTICULO").Value = 0 Or row.Cells("ID_ARTICULO").Value = Nothing Then Continue For
							'se guarda el detalle del pedido
							.iID_ARTICULO = CType(row.Cells("id_articulo").Value, Integer)
							' As in GuardarPedido, empty "aumento" and "aumento1" cells are
							' set to 0 in the grid first.
							If row.Cells("aumento").Value = Nothing Then row.Cells("aumento").Value = 0
							If row.Cells("aumento1").Value = Nothing Then row.Cells("aumento1").Value = 0
							.dCANTIDAD = CType(row.Cells("aumento").Value, Decimal)
							.sUnidad = row.Cells("unidad").Value
							.dCANTIDADSUGERIDA = CType(row.Cells("aumento").Value, Decimal)
							.dCANTIDADTOTAL = CType(row.Cells("aumento1").Value, Decimal)
							.dRango = CType(row.Cells("rango").Value, Decimal)
							.AltaPedidoDetalle(1)
						Next
					Else
						cnx.Log("Pedido En cero", "", "GuardarPedidoEspecial")
					End If
				End With
			Else
				'PEDIDO YA ENVIADO NO ES NECESARIO AGREGARLO
			End If
			' Cleared even when a pending special order already existed and nothing was saved.
			DatagridPedidosEspecial.Rows.Clear()
		Catch ex As MySqlException
			' Logged under the GuardarPedido label, so entries from this method look like those of
			' the regular save.
			cnx.Log(ex.Message, "", "GuardarPedido(" & Enviado & ")")
		Catch ex As Exception
			cnx.Log(ex.Message, "", "GuardarPedido(" & Enviado & ")")
		End Try
	End Sub

	''' <summary>
	''' Set only by CargarTableEspecial; CargarGrid neither reads nor sets it.
	''' </summary>
	Private GridCargado As Boolean

	''' <summary>
	''' Adds 17 text columns to DatagridPedidos. Unlike CargarGridEspecial, it has no already-loaded
	''' check. The Name values are the keys the saves read (id_articulo, aumento, aumento1, unidad,
	''' rango), and DataPropertyName binds each column to the field of the same name when a
	''' DataSource is set.
	''' </summary>
	Private Sub CargarGrid()
		Dim Columnas(16) As DataGridViewTextBoxColumn
		Dim id_sucursal As New DataGridViewTextBoxColumn()
		Dim id_articulo As New DataGridViewTextBoxColumn()
		Dim nombre As New DataGridViewTextBoxColumn()
		Dim cantidad1 As New DataGridViewTextBoxColumn()
		Dim cantidad2 As New DataGridViewTextBoxColumn()
		Dim cantidad3 As New DataGridViewTextBoxColumn()
		Dim cantidad4 As New DataGridViewTextBoxColumn()
		Dim cantidadtotal As New DataGridViewTextBoxColumn()
		Dim promedio As New DataGridViewTextBoxColumn()
		Dim porcentaje As New DataGridViewTextBoxColumn()
		Dim rango As New DataGridViewTextBoxColumn()
		Dim existencia As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
		Dim aumento As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
		Dim aumento1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
		Dim unidad1 As New DataGridViewTextBoxColumn()
		Dim minimo As New DataGridViewTextBoxColumn
		Dim Maximo As New DataGridViewTextBoxColumn

		'id_sucursal
		id_sucursal.HeaderText = "id_sucursal"
		id_sucursal.DataPropertyName = "id_sucursal"
		id_sucursal.Name = "id_sucursal"
		' Hidden columns still hold values, so an invisible column such as id_articulo can still
		' be read by the saves.
		id_sucursal.Visible = False

		'id_articulo
		id_articulo.HeaderText = "id_articulo"
		id_articulo.DataPropertyName = "id_articulo"
		id_articulo.Name = "id_articulo"
		id_articulo.Visible = False

		'nombre
		nombre.HeaderText = "nombre"
		nombre.DataPropertyName = "nombre"
		nombre.Name = "nombre"
		nombre.Visible = False

		'cantidad1
		cantidad1.HeaderText = "cantidad1"
		cantidad1.DataPropertyName = "cantidad1"
		cantidad1.Name = "cantidad1"
		cantidad1.Visible = False

		'cantidad2
		cantidad2.HeaderText = "cantidad2"
		cantidad2.DataPropertyName = "cantidad2"
		cantidad2.Name = "cantidad2"
		cantidad2.Visible = True

		'cantidad3
		cantidad3.HeaderText = "cantidad3"
		cantidad3.DataPropertyName = "cantidad3"
		cantidad3.Name = "cantidad3"
		cantidad3.Visible = True

		'cantidad4
		cantidad4.HeaderText = "cantidad4"
		cantidad4.DataPropertyName = "cantidad4"
		cantidad4.Name = "cantidad4"
		cantidad4.Visible = False

		'cantidadtotal
		cantidadtotal.HeaderText = "cantidadtotal"
		cantidadtotal.DataPropertyName = "cantidadtotal"
		cantidadtotal.Name = "cantidadtotal"
		cantidadtotal.Visible = True

		'promedio
		promedio.HeaderText = "promedio"
		promedio.DataPropertyName = "promedio"
		promedio.Name = "promedio"
		promedio.Visible = False

		'porcentaje
		porcentaje.HeaderText = "porcentaje"
		porcentaje.DataPropertyName = "porcentaje"
		porcentaje.Name = "porcentaje"
		porcentaje.Visible = True

		'unidad
		unidad1.HeaderText = "unidad"
		' The variable is unidad1, but the column Name is unidad, which is the key the saves read.
		unidad1.DataPropertyName = "unidad"
		unidad1.Name = "unidad"
		unidad1.Visible = True

		'rango
		rango.HeaderText = "rango"
		rango.DataPropertyName = "rango"
		rango.Name = "rango"
		rango.Visible = True

		'existencia
		existencia.HeaderText = "existencia"
		existencia.DataPropertyName = "existencia"
		existencia.Name = "existencia"
		existencia.Visible = True

		'aumento
		aumento.HeaderText = "aumento"
		aumento.DataPropertyName = "aumento"
		aumento.Name = "aumento"
		aumento.Visible = True

		'aumento1
		aumento1.HeaderText = "aumento1"
		aumento1.DataPropertyName = "aumento1"
		aumento1.Name = "aumento1"
		aumento1.Visible = True

		'Minimo
		minimo.HeaderText = "minimo"
		minimo.DataPropertyName = "minimo"
		minimo.Name = "minimo"
		minimo.Visible = True

		'Maximo
		Maximo.HeaderText = "Maximo"
		Maximo.DataPropertyName = "Maximo"
		Maximo.Name = "Maximo"
		Maximo.Visible = True

		' Array order sets display order, so unidad sits between aumento and aumento1 rather than
		' where it was declared. The literal holds 17 columns and replaces the array declared with
		' Columnas(16).
		Columnas = {id_sucursal, id_articulo, nombre, cantidad1, cantidad2, cantidad3, cantidad4, cantidadtotal, promedio, porcentaje, rango, existencia, aumento, unidad1, aumento1, minimo, Maximo}

		' 0 To 16 matches the 17 entries above, so adding or removing a column means changing
		' both.
		For i As Integer = 0 To 16
			DatagridPedidos.Columns.Add(Columnas(i))
		Next


	End Sub
	''' <summary>
	''' Same 17 columns for the special grid, added only on the first call because of
	''' GridCargadoEspecial. The column objects are still created on every call.
	''' </summary>
	Private Sub CargarGridEspecial()
		Dim Columnas(16) As DataGridViewTextBoxColumn
		Dim id_sucursal As New DataGridViewTextBoxColumn()
		Dim id_articulo As New DataGridViewTextBoxColumn()
		Dim nombre As New DataGridViewTextBoxColumn()
		Dim cantidad1 As New DataGridViewTextBoxColumn()
		Dim cantidad2 As New DataGridViewTextBoxColumn()
		Dim cantidad3 As New DataGridViewTextBoxColumn()
		Dim cantidad4 As New DataGridViewTextBoxColumn()
		Dim cantidadtotal As New DataGridViewTextBoxColumn()
		Dim promedio As New DataGridViewTextBoxColumn()
		Dim porcentaje As New DataGridViewTextBoxColumn()
		Dim rango As New DataGridViewTextBoxColumn()
		Dim existencia As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
		Dim aumento As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
		Dim aumento1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
		Dim unidad1 As New DataGridViewTextBoxColumn()
		Dim minimo As New DataGridViewTextBoxColumn
		Dim Maximo As New DataGridViewTextBoxColumn
		If Not GridCargadoEspecial Then
			'id_sucursal
			id_sucursal.HeaderText = "id_sucursal"
			id_sucursal.DataPropertyName = "id_sucursal"
			id_sucursal.Name = "id_sucursal"
			id_sucursal.Visible = False

			'id_articulo
			id_articulo.HeaderText = "id_articulo"
			id_articulo.DataPropertyName = "id_articulo"
			id_articulo.Name = "id_articulo"
			id_articulo.Visible = False

			'nombre
			nombre.HeaderText = "nombre"
			nombre.DataPropertyName = "nombre"
			nombre.Name = "nombre"
			nombre.Visible = False

			'cantidad1
			cantidad1.HeaderText = "cantidad1"
			cantidad1.DataPropertyName = "cantidad1"
			cantidad1.Name = "cantidad1"
			cantidad1.Visible = False

			'cantidad2
			cantidad2.HeaderText = "cantidad2"
			cantidad2.DataPropertyName = "cantidad2"
			cantidad2.Name = "cantidad2"
			cantidad2.Visible = True

			'cantidad3
			cantidad3.HeaderText = "cantidad3"
			cantidad3.DataPropertyName = "cantidad3"
			cantidad3.Name = "cantidad3"
			cantidad3.Visible = True

			'cantidad4
			cantidad4.HeaderText = "cantidad4"
			cantidad4.DataPropertyName = "cantidad4"
			cantidad4.Name = "cantidad4"
			cantidad4.Visible = False

			'cantidadtotal
			cantidadtotal.HeaderText = "cantidadtotal"
			cantidadtotal.DataPropertyName = "cantidadtotal"
			cantidadtotal.Name = "cantidadtotal"
			cantidadtotal.Visible = True

			'promedio
			promedio.HeaderText = "promedio"
			promedio.DataPropertyName = "promedio"
			promedio.Name = "promedio"
			promedio.Visible = False

			'porcentaje
			porcentaje.HeaderText = "porcentaje"
			porcentaje.DataPropertyName = "porcentaje"
			porcentaje.Name = "porcentaje"
			porcentaje.Visible = True

			'unidad
			unidad1.HeaderText = "unidad"
			unidad1.DataPropertyName = "unidad"
			unidad1.Name = "unidad"
			unidad1.Visible = True

			'rango
			rango.HeaderText = "rango"
			rango.DataPropertyName = "rango"
			rango.Name = "rango"
			rango.Visible = True

			'existencia
			existencia.HeaderText = "existencia"
			existencia.DataPropertyName = "existencia"
			existencia.Name = "existencia"
			existencia.Visible = True

			'aumento
			aumento.HeaderText = "aumento"
			aumento.DataPropertyName = "aumento"
			aumento.Name = "aumento"
			aumento.Visible = True

			'aumento1
			aumento1.HeaderText = "aumento1"
			aumento1.DataPropertyName = "aumento1"
			aumento1.Name = "aumento1"
			aumento1.Visible = True

			'Minimo
			minimo.HeaderText = "minimo"
			minimo.DataPropertyName = "minimo"
			minimo.Name = "minimo"
			minimo.Visible = True

			'Maximo
			Maximo.HeaderText = "Maximo"
			Maximo.DataPropertyName = "Maximo"
			Maximo.Name = "Maximo"
			Maximo.Visible = True

			Columnas = {id_sucursal, id_articulo, nombre, cantidad1, cantidad2, cantidad3, cantidad4, cantidadtotal, promedio, porcentaje, rango, existencia, aumento, unidad1, aumento1, minimo, Maximo}

			For i As Integer = 0 To 16
				DatagridPedidosEspecial.Columns.Add(Columnas(i))
			Next
			' Marks the grid as built so later calls skip the whole block.
			GridCargadoEspecial = True
		End If
	End Sub
	''' <summary>
	''' Declared without New, so a DataTable must be assigned here before CargarTableEspecial runs.
	''' </summary>
	Private dtEspecial As DataTable
	Private GridCargadoEspecial As Boolean
	''' <summary>
	''' Adds five columns once, keyed on GridCargado; the flag matters because a DataTable rejects a
	''' second column with the same name. id_articulo is Int32 and the other four are strings, so
	''' they need converting before any arithmetic.
	''' </summary>
	Private Sub CargarTableEspecial()
		If Not GridCargado Then
			dtEspecial.Columns.Add("id_articulo", Type.GetType("System.Int32"))
			dtEspecial.Columns.Add("promedio", Type.GetType("System.String"))
			dtEspecial.Columns.Add("existenciactual", Type.GetType("System.String"))
			dtEspecial.Columns.Add("cantidadpedido", Type.GetType("System.String"))
			dtEspecial.Columns.Add("existenciafinal", Type.GetType("System.String"))
			GridCargado = True
		End If
	End Sub
End Class
