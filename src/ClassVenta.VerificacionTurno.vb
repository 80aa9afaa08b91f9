' Checks the state of today's cash register shift and computes a cash difference for it, running
' MySQL queries through the shared cnx helper with the branch, register and shift ids concatenated
' into the SQL text. VerificarTurnoAbierto writes ModuloVariablesGlobales.ID_TURNO and
' ID_TURNOSUCURSAL. VerificarRetiroDePuntero, VerificarTurnoCorte and diferenciaRetiros filter by
' those values, so they need it to have run first. Each method catches its own errors, logs them
' with the caller's form name and returns False or 0 instead of throwing.
Imports System.Data
Imports MySql.Data.MySqlClient
Partial Public Class ClassVenta
    ''' <summary>
    ''' Returns True when today's records hold a status-1 movement of type 7 for this branch,
    ''' register and current shift. A failed query also yields False, so the caller cannot tell
    ''' "none found" from "error".
    ''' </summary>
    Public Function VerificarRetiroDePuntero(form As String) As Boolean
        Dim c As Boolean = False
        Try
            If cnx.devolverRegistro(form, "select id_movimientocaja from cajamovimiento where date(fechaalta)=date(now())  and id_sucursal='" & IDSucursal & "' and id_tipomovimientocaja=7  and status=1 and id_caja='" & IDCaja & "' and id_cajasucursal='" & IDCajaSuc & "' AND ID_CAJATURNO='" & ModuloVariablesGlobales.ID_TURNO & "' AND ID_CAJATURNOSUCURSAL='" & ModuloVariablesGlobales.ID_TURNOSUCURSAL & "' limit 1;") Then
                c = True
            Else
                c = False
            End If
        Catch ex As MySqlException
            c = False
            cnx.Log(ex.Message, form, "VerificarRetiroDePuntero")
        Catch ex As Exception
            c = False
            cnx.Log(ex.Message, form, "VerificarRetiroDePuntero")
        End Try
        Return c

    End Function
    Public Function VerificarTurnoAbierto(form As String) As Boolean
        Dim c As Boolean = False
        Try
            Dim DR As MySqlDataReader
            Dim verificaAbierta As Boolean
            ' Two-stage check: first it looks for any active shift opened today anywhere in the
            ' branch. Only if one exists does it look for an unfinished one (finturno=0) on this
            ' register.
            If cnx.devolverRegistro(form, "select id_cajaturno from cajaturno where date(fechaalta)=date(now()) and status=1 and id_sucursal='" & IDSucursal & "' limit 1; ") Then
                verificaAbierta = cnx.devolverRegistro(form, "select ID_CAJATURNO from cajaturno where date(fechaalta)=date(now())  and id_sucursal='" & IDSucursal & "' and finturno=0  and status=1 and id_caja='" & IDCaja & "' and id_cajasucursal='" & IDCajaSuc & "' limit 1;")
                If verificaAbierta Then
                    ' Re-reads the matching shift so its id and branch can be copied into the
                    ' globals. With limit 1 the loop body runs at most once.
                    DR = cnx.consulta("select id_cajaturno, id_sucursal from cajaturno where date(fechaalta)=curdate() and id_sucursal='" & IDSucursal & "' and status=1 AND finturno=0 and id_caja='" & IDCaja & "' and id_cajasucursal='" & IDCajaSuc & "' limit 1;")
                    If DR.HasRows Then
                        While DR.Read
                            ' These globals are the shift filter used by the other methods in this
                            ' class, and later queries depend on them.
                            ModuloVariablesGlobales.ID_TURNO = DR.GetValue(0)
                            ModuloVariablesGlobales.ID_TURNOSUCURSAL = DR.GetValue(1)
                            c = True
                        End While
                    Else
                        c = False
                    End If
                    ' The reader is closed before Desconecta, so the rows are consumed before the
                    ' connection is released.
                    DR.Close()
                    cnx.Desconecta()
                Else
                    c = False
                End If

            Else
                c = False
            End If

        Catch ex As MySqlException
            c = False
            cnx.Log(ex.Message, form, "VerificarTurnoAbierto")
        Catch ex As Exception
            c = False
            cnx.Log(ex.Message, form, "VerificarTurnoAbierto")
        End Try
        Return c
    End Function
    Public Function VerificarTurnoCorte(form As String) As Boolean
        Dim c As Boolean = False
        Try
            If cnx.devolverRegistro(form, "select id_cajaturno from cajaturno where date(fechaalta)=date(now()) and status=1 and id_sucursal='" & IDSucursal & "' limit 1; ") Then
                ' True only when the shift held in ID_TURNO is marked finturno=1 on this register,
                ' meaning it has already been closed. It relies on ID_TURNO having been set
                ' earlier by VerificarTurnoAbierto.
                If cnx.devolverRegistro(form, "select ID_CAJATURNO from cajaturno where date(fechaalta)=date(now())  and id_sucursal='" & IDSucursal & "' and finturno=1  and status=1 and id_caja='" & IDCaja & "' and id_cajasucursal='" & IDCajaSuc & "' and id_cajaturno='" & ModuloVariablesGlobales.ID_TURNO & "'  limit 1;") Then
                    c = True
                Else
                    c = False
                End If
            Else
                c = False
            End If
        Catch ex As MySqlException
            c = False
            cnx.Log(ex.Message, form, "VerificarTurnoAbierto")
        Catch ex As Exception
            c = False
            cnx.Log(ex.Message, form, "VerificarTurnoAbierto")
        End Try
        Return c
    End Function
    ''' <summary>
    ''' Returns the current shift's movement total minus its cash payments, plus cantidad, for the
    ''' register row whose corte=0.
    ''' </summary>
    Public Function diferenciaRetiros(form As String, cantidad As Decimal, Optional usaNoTeBajes As Boolean = False) As Decimal
        Dim suma As Decimal
        Try
            ' The flag picks movements with tipoventa 1 and sales with NOTEBAJES=0, or movements
            ' with tipoventa 8 and sales with NOTEBAJES=1. The rest of both queries is the same.
            If usaNoTeBajes = False Then
                ' Movements are status-1 rows of types 1 and 5 in this shift. Payments are the
                ' importereal of type-1 payments on today's status-1 counter sales (the first
                ' active tipoventa with mostrador=1) that are not fully paid. Example: movements
                ' 1000, payments 400 and cantidad -200 give 400. ifnull turns an empty side into
                ' 0.
                suma = cnx.DevolverCAMPO(form, "select ((ifnull((select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =1 and id_tipomovimientocaja in (1,5) and cm.ID_CAJATURNO='" & ModuloVariablesGlobales.ID_TURNO & "' and cm.id_cajaturnosucursal='" & ModuloVariablesGlobales.ID_TURNOSUCURSAL & "' ),0)) - ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v  inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1)  AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=1 and v.ID_CAJATURNO='" & ModuloVariablesGlobales.ID_TURNO & "' and v.id_cajaturnosucursal='" & ModuloVariablesGlobales.ID_TURNOSUCURSAL & "' AND v.NOTEBAJES = 0 ),0)) + " & cantidad & " as diferenciaM from caja c where c.id_caja='" & IDCaja & "' and c.id_sucursal='" & IDSucursal & "' and c.status=1 and c.corte=0 limit 0,1;")
            Else
                suma = cnx.DevolverCAMPO(form, "select ((ifnull((select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =8 and id_tipomovimientocaja in (1,5) and cm.ID_CAJATURNO='" & ModuloVariablesGlobales.ID_TURNO & "' and cm.id_cajaturnosucursal='" & ModuloVariablesGlobales.ID_TURNOSUCURSAL & "' ),0)) - ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v  inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 and NOTEBAJES = 1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1)  AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=1 and v.ID_CAJATURNO='" & ModuloVariablesGlobales.ID_TURNO & "' and v.id_cajaturnosucursal='" & ModuloVariablesGlobales.ID_TURNOSUCURSAL & "' AND v.NOTEBAJES = 1 ),0)) + " & cantidad & " as diferenciaM from caja c where c.id_caja='" & IDCaja & "' and c.id_sucursal='" & IDSucursal & "' and c.status=1 and c.corte=0 limit 0,1;")
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, form, "diferenciaRetiros")
            ' Any failure returns 0, which a caller cannot tell apart from a real zero difference.
            Return 0.0
        End Try
        Return suma
    End Function
End Class
