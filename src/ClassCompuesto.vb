' Manages the detail rows of the compuestodetalle table, which link a composite article (held in
' iID_ARTICULO) to its component articles (held in iID_ARTICULOCOMPUESTO) with a quantity. Each
' method builds its SQL from the public fields and runs it through the ClassConexion created in
' the constructor. Reads go through a data reader that is closed, and the connection released,
' before returning. CrearDataTableArticulo must run before CargarDetallesCompuesto, which fills
' ArticuloTable positionally and binds it to a grid.
Imports WindowsApplication1.SolrenexDB
Imports WindowsApplication1.ClassConexion
Imports WindowsApplication1.ClassUsuario

Public Class ClassCompuesto
    Dim cnx As ClassConexion

    ''' <summary>
    ''' The value is held as a Double, so a string set here is converted to a number and read back
    ''' as that number's text.
    ''' </summary>
    Property Cantidad() As String
        Get
            Return dCantidadValue

        End Get
        Set(value As String)
            dCantidadValue = value
        End Set
    End Property
    Private dCantidadValue As Double

    Public iID_COMPUESTODETALLE As Integer
    Public iID_ARTICULO As Integer
    Public sARTICULO As String
    Public sCLAVE As String

    Public iID_ARTICULOCOMPUESTO As Integer
    Public sARTICULOCOMPUESTO As String
    Public sUNIDAD As String

    Public ArticuloTable As New DataTable("Articulo")
    Public ArticuloRow As DataRow = ArticuloTable.NewRow

    Sub New()
        cnx = New ClassConexion
    End Sub

    ''' <summary>
    ''' The guard lets this be called repeatedly without adding duplicate columns. Every column is
    ''' String-typed, so numeric values loaded later are stored as text.
    ''' </summary>
    Public Sub CrearDataTableArticulo()
        If ArticuloTable.Columns.Contains("ID_ARTICULO") Then
            Return
        End If

        With ArticuloTable
            .Columns.Add("ID_COMPUESTODETALLE", Type.GetType("System.String"))
            .Columns.Add("ID_ARTICULOCOMPUESTO", Type.GetType("System.String"))
            .Columns.Add("ID_ARTICULO", Type.GetType("System.String"))
            .Columns.Add("NOMBRE", Type.GetType("System.String"))
            .Columns.Add("CANTIDAD", Type.GetType("System.String"))

            .Columns.Add("UNIDADINVENTARIO", Type.GetType("System.String"))
            .Columns.Add("EDITADO", Type.GetType("System.String"))
            .Columns.Add("ELIMINADO", Type.GetType("System.String"))
            .Columns.Add("BD", Type.GetType("System.String"))
        End With

    End Sub

    ''' <summary>
    ''' The columns are crossed on purpose: the parent composite is iID_ARTICULO and the component
    ''' is iID_ARTICULOCOMPUESTO, matching the filter in CargarDetallesCompuesto. With the invariant
    ''' culture, a quantity of 2.5 is written as "2.5" and never as "2,5".
    ''' </summary>
    Public Function AltaCompuesto() As Boolean
        Try
            cnx.manipuladorDatos("INSERT INTO compuestodetalle SET " & _
                                " ID_ARTICULOCOMPUESTO = '" & Me.iID_ARTICULO & "', " & _
                                " ID_ARTICULO = '" & Me.iID_ARTICULOCOMPUESTO & "', " & _
                                "CANTIDAD = '" & Me.dCantidadValue.ToString(System.Globalization.CultureInfo.InvariantCulture) & "', " & _
                                "ACTUALIZACION = NOW(), STATUS = 1, FECHAALTA = NOW()  ;", False)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "AltaCompuesto")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Deletion is logical. The row stays in the table, and the STATUS=1 filter in
    ''' CargarDetallesCompuesto hides it.
    ''' </summary>
    Public Function Baja() As Boolean
        '''Cuando Se da de baja se actualiza el status a 0.
        Try
            cnx.manipuladorDatos("UPDATE compuestodetalle SET " & _
                                " ACTUALIZACION = NOW(), STATUS = 0 WHERE ID_COMPUESTODETALLE='" & iID_COMPUESTODETALLE & "' ;", False)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "Baja")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Only the quantity and the update timestamp change; the article links of the row stay as they
    ''' are.
    ''' </summary>
    Public Function Modifica() As Boolean
        Try
            cnx.manipuladorDatos("UPDATE compuestodetalle SET " & _
                                " CANTIDAD = '" & Me.dCantidadValue.ToString(System.Globalization.CultureInfo.InvariantCulture) & "', ACTUALIZACION = NOW()  WHERE ID_COMPUESTODETALLE='" & iID_COMPUESTODETALLE & "' ;", False)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "Modifica()")
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' para cargar data table dependiendo de un id_papa
    ''' </summary>
    Public Function CargarDetallesCompuesto(DataGrid As DataGridView) As Boolean
        Dim Reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            Dim tuple As Boolean = False
            ' The six selected columns map in order onto the first six columns of ArticuloTable,
            ' so u.UNIDAD lands in UNIDADINVENTARIO. Components whose article or detail row has
            ' STATUS 0 are left out.
            Reader = cnx.consulta("SELECT c.ID_COMPUESTODETALLE,C.ID_ARTICULOCOMPUESTO,C.ID_ARTICULO, " & _
                                                                                "NOMBRE, CANTIDAD, u.UNIDAD  FROM COMPUESTODETALLE C  INNER JOIN ARTICULO A " & _
                                                                                "ON (A.ID_ARTICULO = C.ID_ARTICULO)  " & _
                                                                                " left join unidad u on (a.id_unidad = u.ID_UNIDAD)  WHERE C.ID_ARTICULOCOMPUESTO=" & Me.iID_ARTICULO & " AND A.STATUS=1 AND C.STATUS=1;")
            While Reader.Read
                ' Rows are appended without clearing the table, so a second call adds the same
                ' details again.
                Dim tableRows As DataRowCollection = Me.ArticuloTable.Rows
                ' The last three values fill EDITADO=0, ELIMINADO=0 and BD=1. They mark each
                ' loaded row as coming from the database, unedited and not deleted.
                tableRows.Add(Reader.GetValue(0), Reader.GetValue(1), Reader.GetValue(2),
                              Reader.GetValue(3), Reader.GetValue(4), Reader.GetValue(5),
                              0, 0, 1)
                ' The function returns True only when at least one detail row was read.
                tuple = True
            End While

            cnx.Desconecta()
            Reader.Close()
            DataGrid.DataSource = Me.ArticuloTable
            Return tuple
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "CargarDetallesCompuesto")
            If Reader IsNot Nothing Then
                Reader.Close()
                cnx.Desconecta()
            End If

            Return False

        End Try
    End Function

    Public Function MostrarArticulosCompuesto(Optional Compuesto As Boolean = False) As DataTable
        Dim DataTable As New DataTable
        Try

            ' Without the flag, every active article except the current one is listed, so an
            ' article cannot be offered as its own component. With the flag, only active composite
            ' articles are listed.
            Dim Compuestitos As String = ""
            If Compuesto = False Then

                Compuestitos = " and ID_ARTICULO <> " & Me.iID_ARTICULO & " "
            Else
                Compuestitos = " and COMPUESTO=1 " 'Mostrar
            End If
            Return cnx.DataTable("SELECT ID_ARTICULO as NUM,CLAVE, NOMBRE FROM   ARTICULO   WHERE STATUS=1  " & Compuestitos & " ORDER BY ID_ARTICULO;")
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "MostrarArticulosCompuesto")
            ' On a database error the caller gets an empty table with no columns instead of an
            ' exception.
            Return DataTable
        End Try
    End Function

    Public Sub ArticuloCompuestoDetalle()
        Dim Reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            ' The unit is the article's secondary entry unit when one is set, otherwise its
            ' principal entry unit. The inner joins drop the row when the article has no active
            ' sales-unit record.
            Reader = cnx.consulta("select C.ID_COMPUESTODETALLE,C.ID_ARTICULO,C.CANTIDAD, A.NOMBRE, " & _
                                                                                "if (id_unidadentradasecundario is not null, un.unidad, u.unidad) as UNIDADINVENTARIO " & _
                                                                                " from COMPUESTODETALLE C  " & _
                                                                                "INNER JOIN ARTICULO A ON (A.ID_ARTICULO = C.ID_ARTICULO )  " & _
                                                                                "inner join articulosunidadesventa au on (C.ID_ARTICULO =au.ID_ARTICULO)  " & _
                                                                                " inner join unidad u on (u.ID_UNIDAD = au.ID_UNIDADENTRADAPRINCIPAL) " & _
                                                                                "  left join unidad un on (un.ID_UNIDAD = au.ID_UNIDADENTRADASECUNDARIO) " & _
                                                                                " where ID_COMPUESTODETALLE=" & Me.iID_COMPUESTODETALLE & " AND AU.STATUS=1;")
            ' If no row matches, the fields keep their previous values.
            Reader.Read()
            If Reader.HasRows Then
                ' C.ID_ARTICULO is the component, so it fills iID_ARTICULOCOMPUESTO, the same
                ' mapping AltaCompuesto uses when writing.
                iID_ARTICULOCOMPUESTO = Reader.GetValue(1)
                Cantidad = Reader.GetValue(2)
                sARTICULOCOMPUESTO = Reader.GetValue(3)
                sUNIDAD = Reader.GetValue(4)
            End If
            Reader.Close()
            cnx.Desconecta()

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassArticulo", "Busqueda")

        Finally
            ' This cleanup only runs when an exception left the reader open. On the normal path
            ' the reader is already closed here.
            If Reader IsNot Nothing AndAlso Not Reader.IsClosed Then
                Reader.Close()
                cnx.Desconecta()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns the inventory unit name of the article in iID_ARTICULO, as given by DevolverCAMPO.
    ''' </summary>
    Public Function MostrarUnidad() As String
        Dim Unidad As String = cnx.DevolverCAMPO("ClassArticulo", "SELECT U.UNIDAD from articulo a " & _
                                " inner join unidad u on (a.ID_UNIDAD = U.ID_UNIDAD) " & _
                                " where A.ID_ARTICULO = " & Me.iID_ARTICULO & " ; ")
        Return Unidad
    End Function

End Class
