Imports MySql.Data.MySqlClient
Public Class ClassArticulo

    ''' <summary>
    ''' Every method sends its SQL through this one instance of ClassConexion and passes
    ''' MySqlException messages to its Log method, along with the class name and the method name.
    ''' </summary>
    Dim cnx As New ClassConexion

    Public Property sNombre As String
    Public Property sClave As String
    Public Property sIdentificador As String
    ''' <summary>
    ''' This holds unit text that Alta and Modifica place into the SQL without quotes, so it must
    ''' hold numeric text before either is called. DevolverDatosArticulo stores "-1" here when the
    ''' column is null.
    ''' </summary>
    Public ID_UNIDAD As String
    ''' <summary>
    ''' This exposes the integer iPuntos as text. Setting it runs VB's implicit String-to-Integer
    ''' conversion, so "7" stores 7 and non-numeric text throws InvalidCastException before any SQL
    ''' runs.
    ''' </summary>
    Public Property sPuntos As String
        Get
            Return iPuntos
        End Get
        Set(value As String)
            iPuntos = value
        End Set
    End Property
    ''' <summary>
    ''' This is the backing field for sPuntos. Alta and Modifica write it to PUNTOS.
    ''' </summary>
    Dim iPuntos As Integer
    Dim dConsumo As Double
    ''' <summary>
    ''' This exposes dConsumo as text. The setter parses with the current culture. Alta and Modifica
    ''' instead format with InvariantCulture, so 2.5 always reaches the SQL as '2.5' whatever the
    ''' machine's decimal separator is.
    ''' </summary>
    Public Property sConsumo As String
        Get
            Return dConsumo
        End Get
        Set(value As String)
            dConsumo = value
        End Set
    End Property
    Dim iTipoMedidaArticuloValue As Integer
    ''' <summary>
    ''' A value of 0 makes Alta and Modifica leave ID_TIPOMEDIDAARTICULO out of the statement. Any
    ''' other value is written, including the -1 that DevolverDatosArticulo assigns when the column
    ''' is null.
    ''' </summary>
    Public Property iTipoMedidaArticulo As Integer
        Get
            Return Me.iTipoMedidaArticuloValue
        End Get
        Set(ByVal value As Integer)
            Me.iTipoMedidaArticuloValue = value
        End Set
    End Property
    ''' <summary>
    ''' These are 0/1 flags. Busqueda shows PRODUCCION and VENTA as 'SI' only when the value is 1,
    ''' and COMPUESTO as 'NO' only when the value is 0.
    ''' </summary>
    Public iProduccion As Integer
    Public iVenta As Integer
    Public iCompuesto As Integer
    Public iStatus As Integer
    Public iID_FAMILIA As Integer
    Public iID_TIPOARTICULO As Integer
    Public iID_TIPOINVENTARIO As Integer
    ''' <summary>
    ''' Only DevolverDatosArticulo fills this, reading ARTICULODETALLE.PRECIOCOMPRA. No method here
    ''' writes it back.
    ''' </summary>
    Public dPRECIOCOMPRA As Decimal

    Dim iIDValue As Integer
    ''' <summary>
    ''' This is the article key used by Baja, Activa, Modifica, ModificaDetalles, AltaDetalle,
    ''' DevolverDatosArticulo and MostrarArticulosConversion. Alta never sets it, so the caller must
    ''' assign it before calling AltaDetalle for a new article.
    ''' </summary>
    Public Property iID As Integer
        Get
            Return iIDValue
        End Get
        Set(ByVal value As Integer)
            iIDValue = value
        End Set
    End Property
    Public iID_SUCURSAL As Integer
    ''' <summary>
    ''' The conversion methods and MostrarUnidad read these two ids instead of iID. They must be set
    ''' on their own even when they refer to the same article.
    ''' </summary>
    Public iID_ARTICULO As Integer
    Public iID_ARTICULOCONVERTIR As Integer

    ''' <summary>
    ''' Nothing becomes an empty string before escaping, so unset text properties are stored as ''.
    ''' Only the text fields pass through here; numeric fields are concatenated directly.
    ''' </summary>
    Private Function Escapar(ByVal valor As String) As String
        Return MySqlHelper.EscapeString(If(valor, ""))
    End Function

    ''' <summary>
    ''' This inserts an active article with STATUS '1' and stamps both ACTUALIZACION and FECHAALTA
    ''' with NOW(). It returns whatever manipuladorDatos returns for a call made with True, or 0
    ''' after a logged MySqlException. Other exception types reach the caller.
    ''' </summary>
    Public Function Alta() As Integer
        Dim resultado As Integer
        Dim Tipo As String
        ' Leaving the column out, rather than writing 0, lets the insert fall back to the table's
        ' own value for ID_TIPOMEDIDAARTICULO.
        If iTipoMedidaArticulo = 0 Then
            Tipo = ""
        Else
            Tipo = "ID_TIPOMEDIDAARTICULO ='" & iTipoMedidaArticulo & "', "
        End If
        Try
            resultado = cnx.manipuladorDatos("INSERT INTO ARTICULO set CLAVE ='" & Escapar(sClave) & "', NOMBRE ='" & Escapar(sNombre) & "', COMPUESTO ='" & iCompuesto & "', IDENTIFICADOR = '" & Escapar(sIdentificador) & "', PRODUCCION =" & iProduccion & _
                                         ", VENTA =" & iVenta & ", PUNTOS ='" & iPuntos & "', CONSUMO ='" & dConsumo.ToString(Globalization.CultureInfo.InvariantCulture) & "', " & Tipo & "ACTUALIZACION =NOW(), STATUS ='1', " & _
                                         " ID_UNIDAD = " & ID_UNIDAD & ", " & _
                                         " FECHAALTA =NOW() ; ", True) 'Abrimos el sql
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "Alta()")
            resultado = 0
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' This is a soft delete. The row stays and only STATUS drops to 0, so Activa can restore it.
    ''' Failures are logged but not reported to the caller.
    ''' </summary>
    Public Sub Baja()
        Try
            cnx.manipuladorDatos("UPDATE ARTICULO set " &
                                  " STATUS =0, ACTUALIZACION =NOW() " &
                                  " WHERE ID_ARTICULO =" & iID & " " &
                                  " ; ", False) 'Abrimos el sql 
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "Baja()")
        End Try
    End Sub

    ''' <summary>
    ''' This reverses Baja for the article in iID by setting STATUS back to 1 and refreshing
    ''' ACTUALIZACION.
    ''' </summary>
    Public Sub Activa()
        Try
            cnx.manipuladorDatos("UPDATE ARTICULO set " &
                                  " STATUS =1, ACTUALIZACION =NOW() " &
                                  " WHERE ID_ARTICULO =" & iID & " " &
                                  " ; ", False) 'Abrimos el sql 
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "Activa()")
        End Try
    End Sub

    ''' <summary>
    ''' This writes the same columns as Alta, except FECHAALTA, to the row matching iID. Because it
    ''' also forces STATUS to '1', saving an article that Baja deactivated makes it active again.
    ''' </summary>
    Public Sub Modifica()
        Dim Tipo As String
        If iTipoMedidaArticulo = 0 Then
            Tipo = ""
        Else
            Tipo = " ID_TIPOMEDIDAARTICULO ='" & iTipoMedidaArticulo & "', "
        End If
        Try
            cnx.manipuladorDatos("UPDATE ARTICULO set " &
                                  " CLAVE ='" & Escapar(sClave) & "', " &
                                  " NOMBRE ='" & Escapar(sNombre) & "', " &
                                  " COMPUESTO ='" & iCompuesto & "', " &
                                  " IDENTIFICADOR = '" & Escapar(sIdentificador) & "', " &
                                  " PRODUCCION =" & iProduccion & "," &
                                  " VENTA =" & iVenta & "," &
                                  " PUNTOS ='" & iPuntos & "', " &
                                  " CONSUMO ='" & dConsumo.ToString(Globalization.CultureInfo.InvariantCulture) & "', " &
                                  Tipo &
                                  " ACTUALIZACION =NOW(), " &
                                  " STATUS ='1', " &
                                  " ID_UNIDAD = " & ID_UNIDAD & "  " &
                                  " WHERE ID_ARTICULO ='" & iID & "'; ", False)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "Modifica()")
        End Try
    End Sub

    ''' <summary>
    ''' This updates the detail row for iID and also forces its STATUS to 1. If AltaDetalle never
    ''' created that row, the UPDATE matches nothing and no error is raised.
    ''' </summary>
    Public Sub ModificaDetalles()
        Try
            cnx.manipuladorDatos("UPDATE ARTICULODETALLE set " &
                                  " ID_FAMILIA ='" & iID_FAMILIA & "', " &
                                  " ID_TIPOARTICULO ='" & iID_TIPOARTICULO & "',  " &
                                  " ID_TIPOINVENTARIO ='" & iID_TIPOINVENTARIO & "',  " &
                                  " ACTUALIZACION = NOW(),  " &
                                  " STATUS = 1  " &
                                  " WHERE ID_ARTICULO ='" & iID & "' ; ", False)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "ModificaDetalles()")
        End Try
    End Sub

    ''' <summary>
    ''' This creates the ARTICULODETALLE row for iID. Busqueda and DevolverDatosArticulo use an
    ''' inner join on this table, so an article without a detail row shows up in neither.
    ''' </summary>
    Public Sub AltaDetalle()
        Try
            cnx.manipuladorDatos("INSERT INTO ARTICULODETALLE set " &
                                  "ID_ARTICULO ='" & iID & "', " &
                                  "ID_FAMILIA ='" & iID_FAMILIA & "', " &
                                  "ID_TIPOARTICULO ='" & iID_TIPOARTICULO & "',  " &
                                  "ID_TIPOINVENTARIO ='" & iID_TIPOINVENTARIO & "',  " &
                                  "ACTUALIZACION = NOW(),  " &
                                  "STATUS = 1 ; ", False)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "AltaDetalle()")
        End Try
    End Sub

    ''' <summary>
    ''' This records an active link from iID_ARTICULO to iID_ARTICULOCONVERTIR, stamping FECHAALTA
    ''' and ACTUALIZACION with NOW().
    ''' </summary>
    Public Sub AgregarArticuloConversion()
        Try
            cnx.manipuladorDatos("INSERT INTO ARTICULOCONVERSION SET " &
                                 "ID_ARTICULO= " & iID_ARTICULO & " , " &
                                 " ID_ARTICULOCONVERTIR=" & iID_ARTICULOCONVERTIR & ", " &
                                 " ACTUALIZACION = NOW(), " &
                                 " FECHAALTA= NOW(), " &
                                 "  STATUS= 1; ", False)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "AgregarArticuloConversion()")
        End Try
    End Sub

    ''' <summary>
    ''' This deactivates a conversion link rather than deleting it. It matches ID_ARTICULOCONVERSION
    ''' against iID_ARTICULOCONVERTIR, so the caller must place the conversion row's own key in that
    ''' field first.
    ''' </summary>
    Public Sub ModificaArticuloConversion()
        Try
            cnx.manipuladorDatos(" UPDATE ARTICULOCONVERSION SET " &
                                 " STATUS = 0, ACTUALIZACION=NOW()" &
                                 " WHERE ID_ARTICULOCONVERSION = " & iID_ARTICULOCONVERTIR & " ;", False)
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "ModificaArticuloConversion()")
        End Try
    End Sub

    ''' <summary>
    ''' The Busqueda text is inserted verbatim between the joins and ORDER BY. It must therefore be
    ''' empty, which lists everything, or a complete clause starting with WHERE. Inner joins drop
    ''' articles that lack a detail row, inventory type, article type or family. The left join keeps
    ''' articles without a measure type and gives them a null MEDIDA.
    ''' </summary>
    Public Sub Busqueda(ByVal DataGrid As DataGridView, ByVal Busqueda As String)
        Try
            DataGrid.DataSource = cnx.DataTable("select a.ID_ARTICULO,a.NOMBRE, a.CLAVE, if(a.COMPUESTO=0,'NO','SI') as COMPUESTO, a.IDENTIFICADOR," &
                                            " IF(a.PRODUCCION=1,'SI','NO') AS PRODUCCION,  " &
                                            " IF(a.VENTA=1,'SI','NO') AS VENTA," &
                                            "ti.TIPO AS TIPOINVENTARIO,ti.ID_TIPOINVENTARIO," &
                                            " ta.TIPO AS TIPOARTICULO, ta.ID_TIPOARTICULO, " &
                                            " f.FAMILIA, f.ID_FAMILIA ," &
                                            " if(a.STATUS=0,'INACTIVO','ACTIVO') AS STATUS, TMA.TIPO AS MEDIDA  " &
                                            " from articulo a" &
                                            " inner join articulodetalle ad on " &
                                            " (a.ID_ARTICULO = ad.ID_ARTICULO)" &
                                            " INNER JOIN TIPOINVENTARIO ti ON " &
                                            " (ad.ID_TIPOINVENTARIO = ti.ID_TIPOINVENTARIO)" &
                                            " inner join tipoarticulo ta on " &
                                            " (ad.ID_TIPOARTICULO = ta.ID_TIPOARTICULO)" &
                                            " inner join familia f on (f.ID_FAMILIA = ad.ID_FAMILIA) " &
                                            " left join TIPOMEDIDAARTICULO TMA ON (a.ID_TIPOMEDIDAARTICULO=TMA.ID_TIPOMEDIDAARTICULO)  " &
                                            Busqueda &
                                            "  ORDER BY A.ID_ARTICULO;")
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "Busqueda")
        End Try
    End Sub

    ''' <summary>
    ''' This loads the article matching iID into the fields. It returns True when a row exists, and
    ''' False when none exists or a MySqlException occurs. Columns are read by position 1 through
    ''' 15, matching the SELECT order, so reordering the SELECT changes which field receives which
    ''' value.
    ''' </summary>
    Public Function DevolverDatosArticulo() As Boolean
        Try
            Dim dr As MySqlDataReader = cnx.consulta("Select A.ID_ARTICULO,A.CLAVE,A.NOMBRE,A.IDENTIFICADOR,A.PRODUCCION, AD.ID_FAMILIA, " &
                                                          " AD.ID_TIPOARTICULO, AD.ID_TIPOINVENTARIO, AD.PRECIOCOMPRA, A.COMPUESTO, A.STATUS, A.VENTA, A.PUNTOS, A.CONSUMO, " &
                                                          " A.ID_TIPOMEDIDAARTICULO, A.ID_UNIDAD   " &
                                                          " from articulo a inner join articulodetalle ad on (a.ID_ARTICULO = ad.ID_ARTICULO) " &
                                                          " WHERE A.ID_ARTICULO='" & iID & "';")
            ' Only the first returned row is read. Both normal paths close the reader and call
            ' Desconecta before returning.
            If dr.HasRows = True Then 'Si algo trajo
                dr.Read()
                ' A null column leaves the current field value unchanged. The exceptions are the
                ' identifier (set to ""), the measure type (set to -1) and the unit (set to "-1").
                If (dr.GetValue(1) IsNot DBNull.Value) Then
                    sClave = dr.GetValue(1)
                End If
                If (dr.GetValue(2) IsNot DBNull.Value) Then
                    sNombre = dr.GetValue(2)
                End If
                If (dr.GetValue(3) IsNot DBNull.Value) Then
                    sIdentificador = dr.GetValue(3)
                Else
                    sIdentificador = ""
                End If
                If (dr.GetValue(4) IsNot DBNull.Value) Then
                    iProduccion = dr.GetValue(4)
                End If
                If (dr.GetValue(5) IsNot DBNull.Value) Then
                    iID_FAMILIA = dr.GetValue(5)
                End If
                If (dr.GetValue(6) IsNot DBNull.Value) Then
                    iID_TIPOARTICULO = dr.GetValue(6)
                End If
                If (dr.GetValue(7) IsNot DBNull.Value) Then
                    iID_TIPOINVENTARIO = dr.GetValue(7)
                End If
                If (dr.GetValue(8) IsNot DBNull.Value) Then
                    dPRECIOCOMPRA = dr.GetValue(8)
                End If
                If (dr.GetValue(9) IsNot DBNull.Value) Then
                    iCompuesto = dr.GetValue(9)
                End If
                If (dr.GetValue(10) IsNot DBNull.Value) Then
                    iStatus = dr.GetValue(10)
                End If
                If (dr.GetValue(11) IsNot DBNull.Value) Then
                    iVenta = dr.GetValue(11)
                End If
                ' Assigning through sPuntos and sConsumo converts the database value to text and
                ' then back through the setters. For example, a PUNTOS value of 5 ends up as 5 in
                ' iPuntos.
                If (dr.GetValue(12) IsNot DBNull.Value) Then
                    sPuntos = dr.GetValue(12)
                End If
                If (dr.GetValue(13) IsNot DBNull.Value) Then
                    sConsumo = dr.GetValue(13)
                End If
                If (dr.GetValue(14) IsNot DBNull.Value) Then
                    iTipoMedidaArticulo = dr.GetValue(14)
                Else
                    ' -1 marks a null measure type. Because it is not 0, a later Modifica writes
                    ' ID_TIPOMEDIDAARTICULO = '-1'.
                    iTipoMedidaArticulo = -1
                End If
                If (dr.GetValue(15) IsNot DBNull.Value) Then
                    ID_UNIDAD = dr.GetValue(15)
                Else
                    ID_UNIDAD = -1
                End If
            Else
                dr.Close()
                cnx.Desconecta()
                Return False
            End If
            dr.Close()
            cnx.Desconecta()
            Return True
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "DevolverDatosArticulo()")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' This lists active articles linked to branch IDSucursal in articuloinventariosucursal that
    ''' have no active inventory row for that branch. With Buscar True, it narrows the list by
    ''' NOMBRE containing the escaped Articulo text. On a MySqlException it returns the empty local
    ''' table, so callers always get a DataTable.
    ''' </summary>
    Public Function MostrarArticulosNoenInventario(Optional ByVal Buscar As Boolean = False, Optional ByVal Articulo As String = "") As DataTable
        Dim tabla As New DataTable
        Dim Where As String = ""
        Try
            If Buscar Then
                Where = " AND NOMBRE LIKE '%" & Escapar(Articulo) & "%'"
            End If
            Return cnx.DataTable(" select a.ID_ARTICULO as CLAVE,a.NOMBRE, a.CLAVE, if(a.COMPUESTO=1,'SI','NO') as COMPUESTO, " &
                                        "  a.IDENTIFICADOR, " &
                                        " if(a.PRODUCCION=1,'SI','NO') as PRODUCCION," &
                                        " if(a.VENTA=1,'SI','NO') AS VENTA, " &
                                        "  ti.TIPO AS TIPOINVENTARIO," &
                                        " ta.TIPO AS TIPOARTICULO," &
                                        " if(a.STATUS=0,'INACTIVO','ACTIVO') AS STATUS  " &
                                        " from articulo a " &
                                        " INNER JOIN TIPOINVENTARIO ti ON  (a.ID_TIPOINVENTARIO = ti.ID_TIPOINVENTARIO)  " &
                                        " INNER JOIN articuloinventariosucursal ai on (ai.id_articulo=a.id_articulo) " &
                                        " inner join tipoarticulo ta on  (a.ID_TIPOARTICULO = ta.ID_TIPOARTICULO)  " &
                                        " where a.ID_ARTICULO not in " &
                                        " (select ID_ARTICULO from inventario where ID_SUCURSAL = " & IDSucursal & " " &
                                        " and STATUS=1) " &
                                        " and ai.status=1 and ai.id_sucursalinventario='" & IDSucursal & "' " &
                                        " and a.STATUS=1 " & Where & " ;")
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "MostrarArticulos")
            Return tabla
        End Try
    End Function

    ''' <summary>
    ''' There is no declared return type, so the DataTable comes back typed as Object. When
    ''' Conversion is True, the current article iID is left out of the list of active articles.
    ''' Errors yield an empty table.
    ''' </summary>
    Public Function MostrarListadoArticulosConversion(Optional ByVal Conversion As Boolean = False)
        Dim tabla As New DataTable
        Dim where As String
        Try
            where = ""
            If Conversion Then
                where = "and ID_ARTICULO <> " & iID
            End If
            Return cnx.DataTable("SELECT ID_ARTICULO as NUM,NOMBRE,CLAVE " &
                                     " FROM  articulo " &
                                     " where STATUS = 1 " & where &
                                     " order by ID_ARTICULO  ;")
        Catch EX As MySqlException
            cnx.Log(EX.Message, "ClassArticulo", "MostrarListadoArticulosConversion")
            Return tabla
        End Try
    End Function
    ''' <summary>
    ''' This appends rows to the caller's DataTable, which must already have four compatible
    ''' columns, and then binds it to the grid. The fourth column of every row receives 1. Existing
    ''' rows are not cleared, so calling twice duplicates the list.
    ''' </summary>
    Public Sub MostrarArticulosConversion(ByVal datatable As DataTable, ByVal datagrid As DataGridView)
        Try
            Dim dr As MySqlDataReader = cnx.consulta(" SELECT ac.ID_ARTICULO as ID_ARTICULOCONVERSION,ac.ID_ARTICULOCONVERTIR as ID_ARTICULO, a.NOMBRE" &
                                         " FROM articuloconversion ac " &
                                         " inner join ARTICULO a on (ac.ID_ARTICULOCONVERTIR= a.ID_ARTICULO) " &
                                         " where AC.ID_ARTICULO=" & iID & " AND AC.STATUS=1;")
            While dr.Read
                datatable.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), 1)
            End While
            dr.Close()
            cnx.Desconecta()
            datagrid.DataSource = datatable
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "MostrarArticulosConversion")
        End Try

    End Sub

    ''' <summary>
    ''' This returns the unit name for iID_ARTICULO, not iID, as produced by DevolverCAMPO. There is
    ''' no Try block here, so any handling of failures is left to DevolverCAMPO and the caller.
    ''' </summary>
    Public Function MostrarUnidad() As String
        Dim resultado As String
        resultado = cnx.DevolverCAMPO("ClassArticulo", "SELECT U.UNIDAD from articulo a " & _
                                      " inner join unidad u on (a.ID_UNIDAD = U.ID_UNIDAD) " & _
                                      " where A.ID_ARTICULO = " & iID_ARTICULO & " ; ")
        Return resultado
    End Function

End Class
