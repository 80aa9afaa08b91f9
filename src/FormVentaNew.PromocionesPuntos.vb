Imports DevComponents.DotNetBar
Imports DPFP

Imports System
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms

Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Looks for composite parent rows that carry a promotion (promo = 1, a non-empty id_promocion
    ''' and an APLICA list) whose APLICA ids include the article of the currently selected grid row.
    ''' For each such row the user is asked to confirm removing it. Declining any prompt returns
    ''' False at once, and nothing is removed, even rows already confirmed. In every other case the
    ''' method returns True.
    ''' </summary>
    Private Function eliminarArtPromocionRelacionadoACompuestoPadre()
        Dim existePromoCompuesta As Boolean = False
        Dim xDeleted As Boolean = False
        Dim porEliminar As New List(Of Object())

        For Each row As DataGridViewRow In DataGridVenta.Rows()
            If row.Cells("COMPUESTO").Value = "padre" And row.Cells("promo").Value = "1" And row.Cells("id_promocion").Value.ToString <> "" Then
                If row.Cells("APLICA").Value.ToString <> "" Then
                    Dim ArregloAPLICA As String = row.Cells("APLICA").Value
                    Dim idsAplica As String() = ArregloAPLICA.Split(","c)
                    ' APLICA is a comma-separated list of article ids, for example "12,15,40". A
                    ' selected row with ID_ARTICULO 15 therefore ties this promotion to it.
                    If idsAplica.Contains(DataGridVenta("ID_ARTICULO", DataGridVenta.CurrentRow.Index).Value) Then
                        existePromoCompuesta = True
                        If ShowMessage.ShowMsg("SE ELIMINARA EL " & row.Cells("ARTICULO").Value & " DE LA LISTA ¿DESEA CONTINUAR?", "",
                                   ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            ' Only the values needed by EliminaProductoLista are kept (id, promo
                            ' flag, promotion id, ID_DEPENDE). The rows are removed after the
                            ' loop, so the grid's row collection is not changed while it is being
                            ' enumerated.
                            porEliminar.Add(New Object() {CInt(row.Cells("ID_ARTICULO").Value),
                                                 CInt(row.Cells("promo").Value),
                                                 CStr(row.Cells("id_promocion").Value),
                                                 CStr(row.Cells("ID_DEPENDE").Value)})
                            xDeleted = True
                        Else
                            Return False
                        End If
                    End If
                End If

            End If
        Next
        For Each datosFila As Object() In porEliminar
            EliminaProductoLista(datosFila(0), datosFila(1), datosFila(2), datosFila(3), False)
        Next
        If existePromoCompuesta And xDeleted Then
            Return True
        ElseIf existePromoCompuesta And Not xDeleted Then
            Return False
        ElseIf Not existePromoCompuesta And Not xDeleted Then
            Return True
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Returns True when promoID is among the promotions that apply right now. A promotion applies
    ''' if today is within its date range, it is active for this branch, the sale total reaches
    ''' compraminima, it matches the sale's articles and it matches today's weekday. Hour-bound
    ''' promotions must also fall inside their time window.
    ''' </summary>
    Public Function buscarPromocion(promoID As String) As Boolean
        Dim found As Boolean = False
        Dim valida As String
        ' When a card number other than "0" is set, card-only promotions (solotarjeta = 1) are
        ' accepted as well as article-linked ones.
        If Not num_tarjeta = "0" Then
            valida = " or p.solotarjeta=1"
        Else
            valida = ""
        End If
        Try
            ' The LEFT JOINs combined with IF(... IS NULL, 1, ...) let a promotion with no article
            ' list or no day rows match any article or any day. GROUP BY removes the repeats the
            ' joins produce. The first half of the UNION ALL takes promotions without hours
            ' (aplicahora = 0). The second half takes hour-bound ones only between horainicio and
            ' horafin.
            Dim dt2 As DataTable = cnx.DataTable("SELECT p.id_promocion,p.nombre,p.imagen,p.especial,p.cantidadespecial,p.aplicahora,p.horainicio,p.horafin,p.cantidadxticket
FROM promocion p
INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion)
LEFT JOIN promocionaplica pa ON (pa.ID_PROMOCION = p.ID_PROMOCION)
LEFT JOIN promociondias pd ON (pd.ID_PROMOCION = p.ID_PROMOCION AND pd.STATUS = 1)
WHERE (CURDATE() BETWEEN p.FECHAINICIO AND p.FECHAFIN)
AND p.status = 1 AND ps.status = 1 AND ps.id_sucursal = '" & IDSucursal & "' AND '" & CDec(Me.txtTotalVenta.Text) & "' >= p.compraminima
AND IF(pa.ID_ARTICULO IS NULL,1,pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1 AND (ligadoarticulo = 1" & valida & ")
AND IF(pd.ID_DIA IS NULL,1,pd.ID_DIA = DAYOFWEEK(NOW())) = 1
AND aplicahora = 0
 GROUP BY p.id_promocion
UNION ALL
SELECT p.id_promocion,p.nombre,p.imagen,p.especial,p.cantidadespecial,p.aplicahora,p.horainicio,p.horafin,p.cantidadxticket
FROM promocion p
INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion)
LEFT JOIN promocionaplica pa ON (pa.ID_PROMOCION = p.ID_PROMOCION)
LEFT JOIN promociondias pd ON (pd.ID_PROMOCION = p.ID_PROMOCION AND pd.STATUS = 1)
WHERE (CURDATE() BETWEEN p.FECHAINICIO AND p.FECHAFIN)
AND p.status = 1 AND ps.status = 1 AND ps.id_sucursal = '" & IDSucursal & "' AND '" & CDec(Me.txtTotalVenta.Text) & "' >= p.compraminima
AND IF(pa.ID_ARTICULO IS NULL,1,pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1 AND (ligadoarticulo = 1" & valida & ")
AND IF(pd.ID_DIA IS NULL,1,pd.ID_DIA = DAYOFWEEK(NOW())) = 1
AND aplicahora = 1 AND TIME(NOW()) >= TIME(p.horainicio) AND TIME(NOW()) <= TIME(p.horafin)
 GROUP BY p.id_promocion;")
            ' A non-numeric promoID or total makes the conversion throw. The error is logged and
            ' the method returns False.
            Dim foundRows = dt2.Select("id_promocion=" & CInt(promoID))
            If foundRows.Length > 0 Then
                found = True
            End If
            Return found
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AumentaDisminuyeCantidad")
        End Try
        Return found

    End Function


    ''' <summary>
    ''' Redeems loyalty points against the selected grid row. Column 10 holds the point cost, column
    ''' 0 the article id, column 2 the parent id, column 5 the unit price and column 11 the special
    ''' flag. A point balance and a card number must both be entered first.
    ''' </summary>
    Private Sub btnAplicaPuntos_Click(sender As Object, e As EventArgs) Handles btnAplicaPuntos.Click
        'Descuento por puntos

        Try
            If DataGridVenta.RowCount > 0 Then
                Dim puntos As Integer
                Dim idArticulo As Integer
                Dim descripcion As String
                Dim idArticuloPadre As Integer
                Dim especial As Integer

                puntos = 0
                If Not Trim(txtSaldo.Text) = "" And txtSaldo.Text > "0" And
                    Not Trim(txtTarjetaPuntos.Text) = "" Then
                    ' If either column is empty, puntos stays 0, which later leads to the "NO
                    ' APLICAN LOS PUNTOS" message instead of the insufficient-points one.
                    If Not (DataGridVenta(0, DataGridVenta.CurrentRow.Index).Value.ToString = "") And
                        Not (DataGridVenta(10, DataGridVenta.CurrentRow.Index).Value.ToString = "") Then
                        puntos = CInt(DataGridVenta(10, DataGridVenta.CurrentRow.Index).Value)
                        idArticulo = CInt(DataGridVenta(0, DataGridVenta.CurrentRow.Index).Value)
                    End If

                    ' The cost must be positive and no greater than the balance. For example, a
                    ' balance of 150 and a cost of 120 redeem, while a cost of 200 does not.
                    If puntos <= CDbl(txtSaldo.Text) And puntos > 0 Then
                        descripcion = "DESCUENTO DE PUNTOS " & DataGridVenta(3, DataGridVenta.CurrentRow.Index).Value.ToString
                        idArticuloPadre = CInt(DataGridVenta(2, DataGridVenta.CurrentRow.Index).Value)
                        especial = CInt(DataGridVenta(11, DataGridVenta.CurrentRow.Index).Value)


                        ' Checks whether a points-discount row with this description already
                        ' depends on the same parent. If not, a new row is added. If so, the
                        ' existing quantity is raised instead.
                        If Not funciones.BuscarGridVentaCambio(descripcion, "ARTICULO", "ID_DEPENDE",
                                                    idArticuloPadre, IDPromo, DataGridVenta, especial <> 0, False) Then
                            If idArticulo > 0 Then
                                ' The new row is priced as the negative of the unit price, with
                                ' the positive price beside it, tagged "puntos", depending on the
                                ' parent, quantity 1. An article at 45.00 adds an amount of
                                ' -45.00.
                                ventas.VentaTable.Rows.Add(Nothing, Nothing, Trim(num_tarjeta),
                                                       descripcion, -DataGridVenta(5, DataGridVenta.CurrentRow.Index).Value,
                                                           DataGridVenta(5, DataGridVenta.CurrentRow.Index).Value, "puntos",
                                                           idArticuloPadre, Nothing, 1, puntos, especial,
                                                           Nothing, Nothing, Nothing, Nothing)
                                CalcularTotalVenta()
                                ' The shown balance is reduced locally. For example, 150.00 minus
                                ' 120 points shows 30.00.
                                txtSaldo.Text = Format(CDec(CDbl(txtSaldo.Text) - puntos), "##,##0.00")
                            End If
                        Else
                            Dim cant As Integer = CInt(DataGridVenta(9, DataGridVenta.CurrentRow.Index).Value)
                            If idArticulo > cant Then
                                DataGridVenta(9, DataGridVenta.CurrentRow.Index).Value += 1
                                ' The amount is recomputed as the negative of quantity times unit
                                ' price. For example, quantity 2 at 45.00 gives -90.00.
                                DataGridVenta(4, DataGridVenta.CurrentRow.Index).Value = -(DataGridVenta(9, DataGridVenta.CurrentRow.Index).Value * DataGridVenta(5, DataGridVenta.CurrentRow.Index).Value)
                                CalcularTotalVenta()
                                txtSaldo.Text = Format(CDec(CDbl(txtSaldo.Text) - puntos), "##,##0.00")
                            End If
                        End If
                        funciones.BuscarTextoGridVenta(CStr(idArticuloPadre), "ID_ARTICULO", Nothing, 0, DataGridVenta, especial <> 0)

                    Else
                        If Not puntos = 0 Then
                            btnCobrar.Focus()
                            ShowMessage.ShowMsg("NO HAY SUFICIENTES PUNTOS PARA CANJEAR", ShowMsgImage.Alert)
                        Else
                            btnCobrar.Focus()
                            ShowMessage.ShowMsg("NO APLICAN LOS PUNTOS CON EL PRODUCTO SELECCIONADO", ShowMsgImage.Alert)
                        End If
                    End If
                Else
                    If Trim(txtTarjetaPuntos.Text) = "" Then
                        ShowMessage.ShowMsg("NO HA INTRODUCIDO LA TARJETA DE PUNTOS", ShowMsgImage.Alert)
                        ' With no card entered the button is disabled, so the user must enter a
                        ' card before trying again.
                        btnAplicaPuntos.Enabled = False
                    Else
                        ShowMessage.ShowMsg("NO HAY SUFICIENTES PUNTOS PARA CANJEAR", ShowMsgImage.Alert)
                    End If

                End If
            End If
            ' The grid is recolored on every click, whether or not any points were applied.
            ventas.colorearGrid("cantidad", DataGridVenta)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAplicaPuntos_Click")
        End Try

    End Sub

End Class
