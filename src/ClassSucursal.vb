' Keeps the data of one SUCURSALFACTURA record (RFC, name and address fields) in public fields and
' moves it to and from the database through ClassConexion, together with its
' SUCURSALFACTURADETALLE link rows. Callers fill the fields and call AltaFacturaSucursal, whose
' result becomes iID_SUCURSALFACTURA. The detail methods then pair that id with iID_SUCURSAL to
' add, reactivate or deactivate one link row through its STATUS flag (1 active, 0 inactive).
' BuscarSucursal works in the other direction: it loads one record by iID_SUCURSALFACTURA into the
' fields and ticks the linked branches in a CheckedListBox.
Imports MySql.Data.MySqlClient

Public Class ClassSucursal

    ''' <summary>
    ''' Each instance creates its own ClassConexion, and every query in the class goes through it.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    ''' <summary>
    ''' These values are used to build the INSERT and UPDATE statements, and BuscarSucursal fills
    ''' them. A string field left as Nothing is written as an empty string through Escapar.
    ''' </summary>
    Public sRFC As String
    Public sRAZONSOCIAL As String
    Public sCALLE As String
    Public sNUMEROINT As String
    Public sNUMEROEXT As String
    Public sCOLONIA As String
    Public iCP As Integer
    Public sCIUDAD As String
    Public iID_CIUDAD As Integer
    ''' <summary>
    ''' Key of the SUCURSALFACTURA row. AltaFacturaSucursal sets it, or the caller sets it before
    ''' ModificarFacturaSucursal, BuscarSucursal and the detail methods, which all filter on it.
    ''' </summary>
    Public iID_SUCURSALFACTURA As Integer
    Public iID_SUCURSALFACTURADETALLE As Integer
    ''' <summary>
    ''' Branch key that is paired with iID_SUCURSALFACTURA to select a single SUCURSALFACTURADETALLE
    ''' row.
    ''' </summary>
    Public iID_SUCURSAL As Integer
    Public iSTATUS As Integer

    ''' <summary>
    ''' Nothing becomes an empty string, so a quoted value in the SQL is at worst ''. Other values
    ''' go through MySqlHelper.EscapeString, so quotes and backslashes inside them do not end the
    ''' SQL string literal.
    ''' </summary>
    Private Function Escapar(valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    Public Function AltaFacturaSucursal() As Integer
        Try
            ' The result of this call, made with True, is kept in iID_SUCURSALFACTURA, which
            ' AltaDetallesFacturaSucursal needs next, and it is also the return value. Integers
            ' are sent as quoted text: for example, iCP 64000 becomes CP = '64000'.
            iID_SUCURSALFACTURA = cnx.manipuladorDatos("INSERT INTO SUCURSALFACTURA SET " & _
                " RFC = '" & Escapar(sRFC) & "' , " & _
                "RAZONSOCIAL = '" & Escapar(sRAZONSOCIAL) & "', " & _
                "CALLE = '" & Escapar(sCALLE) & "', " & _
                "NUMEROINT = '" & Escapar(sNUMEROINT) & "', " & _
                "NUMEROEXT = '" & Escapar(sNUMEROEXT) & "', " & _
                "COLONIA = '" & Escapar(sCOLONIA) & "', " & _
                "CP = '" & CStr(iCP) & "', " & _
                "ID_CIUDAD= '" & CStr(iID_CIUDAD) & "', " & _
                "FECHAALTA=NOW() ; ", True)
            ' The audit entry is written only after the insert did not throw. A MySqlException
            ' skips it and the function returns 0.
            cnx.Bitacora(iID_SUCURSALFACTURA, "SUCURSALFACTURA", "INSERT")
            Return iID_SUCURSALFACTURA
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassSucursal", "AltaFacturaSucursal()")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Links branch iID_SUCURSAL to record iID_SUCURSALFACTURA as an active row (STATUS 1), so both
    ''' ids must be set first. Errors are only logged, so ModificarDetallesFacturaSucursal learns
    ''' whether the insert worked by checking ExisteSucursalDetalleFactura afterwards.
    ''' </summary>
    Public Sub AltaDetallesFacturaSucursal()
        Try
            iID_SUCURSALFACTURADETALLE = cnx.manipuladorDatos("INSERT INTO sucursalfacturadetalle SET " & _
                " ID_SUCURSAL =" & CStr(iID_SUCURSAL) & " , " & _
                "ID_SUCURSALFACTURA = " & CStr(iID_SUCURSALFACTURA) & "," & _
                "   STATUS =1, FECHAALTA = NOW() ;", True)
            cnx.Bitacora(iID_SUCURSALFACTURADETALLE, "SUCURSALFACTURADETALLE", "INSERT")
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassSucursal", "AltaDetallesFacturaSucursal")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the address fields of the row keyed by iID_SUCURSALFACTURA and stamps
    ''' ACTUALIZACION. It returns False only on a MySqlException, so an id that matches no row still
    ''' gives True.
    ''' </summary>
    Public Function ModificarFacturaSucursal() As Boolean
        Try
            cnx.manipuladorDatos("UPDATE SUCURSALFACTURA SET " & _
                " RFC = '" & Escapar(sRFC) & "' , " & _
                "RAZONSOCIAL = '" & Escapar(sRAZONSOCIAL) & "', " & _
                "CALLE = '" & Escapar(sCALLE) & "', " & _
                "NUMEROINT = '" & Escapar(sNUMEROINT) & "', " & _
                "NUMEROEXT = '" & Escapar(sNUMEROEXT) & "', " & _
                "COLONIA = '" & Escapar(sCOLONIA) & "', " & _
                "CP = '" & CStr(iCP) & "', " & _
                "ACTUALIZACION = NOW(), " & _
                " ID_CIUDAD= '" & CStr(iID_CIUDAD) & "' where ID_SUCURSALFACTURA= '" & CStr(iID_SUCURSALFACTURA) & "'; ", False)
            cnx.Bitacora(iID_SUCURSALFACTURA, "SUCURSALFACTURA", "UPDATE")
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassSucursal", "ModificarFacturaSucursal")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Makes the link between iID_SUCURSAL and iID_SUCURSALFACTURA active. An existing row with
    ''' STATUS 0 is set back to 1, and a row already at 1 is left alone. With no row, one is
    ''' inserted and existence is checked again, because AltaDetallesFacturaSucursal swallows its
    ''' own errors and only the recheck can turn a failed insert into False.
    ''' </summary>
    Public Function ModificarDetallesFacturaSucursal() As Boolean
        Try

            If ExisteSucursalDetalleFactura() = True Then
                If cnx.DevolverCAMPO("ClassSucursal", "select STATUS FROM sucursalfacturadetalle where " & _
                                     " ID_SUCURSAL = " & CStr(iID_SUCURSAL) & "  AND " & _
                                     "ID_SUCURSALFACTURA= " & CStr(iID_SUCURSALFACTURA) & "; ") = 0 Then

                    cnx.manipuladorDatos(" UPDATE sucursalfacturadetalle SET  " & _
                                     " STATUS = 1 " & _
                                     " WHERE  ID_SUCURSAL = " & CStr(iID_SUCURSAL) & "  AND " & _
                                     "ID_SUCURSALFACTURA= " & CStr(iID_SUCURSALFACTURA) & " ;", False)

                End If


            Else

                AltaDetallesFacturaSucursal()
                If ExisteSucursalDetalleFactura() = False Then Return False

            End If


            Return True
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassSucursal", "ModificarDetallesFacturaSucursal")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deactivates the link instead of deleting it by setting STATUS to 0. BuscarSucursal then no
    ''' longer ticks that branch, and ModificarDetallesFacturaSucursal can reactivate the row. It
    ''' returns True whether or not a row existed, and database errors are not caught here.
    ''' </summary>
    Public Function BajaDetallesFacturaSucursal() As Boolean

        If ExisteSucursalDetalleFactura() = True Then

            cnx.manipuladorDatos("UPDATE sucursalfacturadetalle SET " & _
                                    "STATUS = 0 " & _
                                    " WHERE " & _
                                    " ID_SUCURSAL = " & CStr(iID_SUCURSAL) & "  and ID_SUCURSALFACTURA = " & CStr(iID_SUCURSALFACTURA) & " ; ", False)
        Else
        End If

        Return True
    End Function

    ''' <summary>
    ''' The INNER JOIN with CIUDAD supplies the city name, so a record whose ID_CIUDAD has no CIUDAD
    ''' row is left out. On a MySqlException the empty table created above is returned.
    ''' </summary>
    Public Function RegresaBusquedaFactura() As DataTable
        Dim tbl As New DataTable
        Try
            Return cnx.DataTable("select ID_SUCURSALFACTURA, RFC, RAZONSOCIAL, CALLE, NUMEROINT, NUMEROEXT, COLONIA, CIUDAD, CP,SF.FECHAALTA " & _
                             " from sucursalfactura SF INNER JOIN CIUDAD C ON (SF.ID_CIUDAD = C.ID_CIUDAD) ;")
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassSucursal", "RegresaBusquedaFactura")
            Return tbl
        End Try

    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding a Boolean, which callers
    ''' compare with True or False. Any exception is logged and reported as False, the same as no
    ''' row.
    ''' </summary>
    Public Function ExisteSucursalDetalleFactura()
        Try
            If cnx.devolverRegistro("ClassSucursal", "select ID_SUCURSAL FROM sucursalfacturadetalle where " & _
                                     "ID_SUCURSAL = " & CStr(iID_SUCURSAL) & "  AND ID_SUCURSALFACTURA= " & CStr(iID_SUCURSALFACTURA) & "; ") Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassSucursal", "ExisteSucursalDetalleFactura")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the record keyed by iID_SUCURSALFACTURA into the public fields and ticks, in check,
    ''' every branch that has an active detail row for it. A missing record shows an alert and
    ''' returns False, but the list is still reset and the detail query still runs.
    ''' </summary>
    Function BuscarSucursal(check As CheckedListBox) As Boolean
        Dim Reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim existe As Boolean
        Try
            ' Fields are reset first so that a missing record or a NULL column leaves no value
            ' from an earlier search. For the Integer fields, Nothing means 0.
            sRFC = Nothing
            sRAZONSOCIAL = Nothing
            sCALLE = Nothing
            sNUMEROINT = Nothing
            sNUMEROEXT = Nothing
            sCOLONIA = Nothing
            iCP = Nothing
            iID_CIUDAD = Nothing
            iSTATUS = Nothing

            Reader = cnx.consulta("SELECT ID_SUCURSALFACTURA, RFC" & _
                            " ,RAZONSOCIAL" & _
                            " ,CALLE" & _
                            " ,NUMEROINT" & _
                            " ,NUMEROEXT" & _
                            " ,COLONIA" & _
                            " ,  CP" & _
                            " ,ID_CIUDAD," & _
                            " SF.STATUS" & _
                            " FROM sucursalfactura sf " & _
                            " where ID_SUCURSALFACTURA ='" & CStr(iID_SUCURSALFACTURA) & "'")


            ' Only the first row is used.
            Reader.Read()

            If Reader.HasRows Then

                ' Each column is copied only when it is not NULL; otherwise the reset value stays.
                ' The indexes follow the SELECT list, so any change to that list must be matched
                ' here.
                If Not Reader.GetValue(0) Is DBNull.Value Then iID_SUCURSALFACTURA = Reader.GetValue(0)
                If Not Reader.GetValue(1) Is DBNull.Value Then sRFC = Reader.GetValue(1)
                If Not Reader.GetValue(2) Is DBNull.Value Then sRAZONSOCIAL = Reader.GetValue(2)
                If Not Reader.GetValue(3) Is DBNull.Value Then sCALLE = Reader.GetValue(3)
                If Not Reader.GetValue(4) Is DBNull.Value Then sNUMEROINT = Reader.GetValue(4)
                If Not Reader.GetValue(5) Is DBNull.Value Then sNUMEROEXT = Reader.GetValue(5)
                If Not Reader.GetValue(6) Is DBNull.Value Then sCOLONIA = Reader.GetValue(6)
                If Not Reader.GetValue(7) Is DBNull.Value Then iCP = Reader.GetValue(7)
                If Not Reader.GetValue(8) Is DBNull.Value Then iID_CIUDAD = Reader.GetValue(8)
                If Not Reader.GetValue(9) Is DBNull.Value Then iSTATUS = Reader.GetValue(9)
                existe = True

            Else
                ShowMessage.ShowMsg("LA SUCURSAL NO EXISTE", ShowMsgImage.Alert)
                existe = False
            End If

            ' The reader and the connection are closed before the second query runs through the
            ' same cnx.
            Reader.Close()
            cnx.Desconecta()

            funciones.limpiarchecklistbox(check)
            Dim readerdetail
            readerdetail = cnx.consulta("select * from SUCURSALFACTURADETALLE where ID_SUCURSALFACTURA ='" & CStr(iID_SUCURSALFACTURA) & "' and STATUS=1;")

            ' For each active detail row, every item is selected in turn so that SelectedValue
            ' gives its value, and the item is ticked when that value equals the row's
            ' ID_SUCURSAL. For example, with 3 items and 2 rows the inner loop runs 6 times and
            ' the last item ends up selected.
            While readerdetail.Read()
                For i As Integer = 1 To check.Items.Count
                    check.SelectedIndex = i - 1
                    If check.SelectedValue = readerdetail.GetString("ID_SUCURSAL") Then
                        check.SetItemChecked(i - 1, True)
                    End If
                Next
            End While
            readerdetail.Close()
            cnx.Desconecta()

            ' existe reflects only the header lookup; the detail pass does not change it.
            Return existe

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassSucursal", "BuscarSucursal")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassSucursal", "BuscarSucursal")
            Return False
        End Try
    End Function

End Class
