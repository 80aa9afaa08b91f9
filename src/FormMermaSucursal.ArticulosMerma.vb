' Loads the merma and withdrawn quantities of each article for the current branch and the date
' picked in dtpFecha, and merges them into grdMermaDetalles. A Boolean chooses the data source:
' merma-type inventory movements combined with the saved withdrawals, or the saved withdrawals
' alone. Rows are matched to the grid by the article id in column 0. After loading, only the
' withdrawn column is left editable.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Partial Public Class FormMermaSucursal
    Inherits System.Windows.Forms.Form

    Private Sub ObtenerArticulosMerma(id_historial_merma As Integer, existeinventario As Boolean)
        Dim dts As New DataTable
        Try
            If existeinventario Then
                ' Temporary tables are dropped before and after the batch so a reused connection
                ' starts clean. Only the final SELECT has the columns the loop reads. It sums both
                ' quantities per article: two movement details of 2 and 3 plus a withdrawal of 1
                ' give merma 5 and withdrawn 1.
                dts = cnx.DataTable("DROP TEMPORARY TABLE IF EXISTS `TABLAMERMA`;
DROP TEMPORARY TABLE IF EXISTS `TABLAMERMA2`;

CREATE TEMPORARY TABLE TABLAMERMA AS (
 Select 
    imd.ID_INVENTARIOMOVIMIENTODETALLE AS id_inventariodetalle,
    im.fechaalta AS FECHA,
    IM.ID_INVENTARIOMOVIMIENTO AS FOLIO,
    imd.ID_ARTICULO,
    #a.nombre AS ARTICULO,
    imd.CANTIDAD AS CANTIDADMERMA
FROM
    inventariomovimiento im
        INNER JOIN
    inventariomovimientodetalle imd ON (im.ID_INVENTARIOMOVIMIENTO = imd.id_inventariomovimiento
        AND im.id_sucursal = imd.ID_SUCURSAL)
        #INNER JOIN
    #articulo a ON (a.id_articulo = imd.ID_ARTICULO AND a.status = 1)
WHERE
    im.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT
            ID_TIPOMOVIMIENTOINVENTARIO
        FROM
            tipomovimientoinventario
        WHERE
            merma = 1 AND status = 1)
        AND im.id_sucursal = " & IDSucursal & "
        AND imd.STATUS > 0
        AND DATE(im.fechaalta) = '" & funciones.ConvertirFechaaMysql(dtpFecha.Value.ToShortDateString) & "'
        AND im.status = 1
ORDER BY imd.fechaalta DESC);

CREATE TEMPORARY TABLE TABLAMERMA2 AS (
SELECT m.id_inventariodetalle, m.FECHA, m.FOLIO,a.id_articulo, a.nombre AS ARTICULO, m.CANTIDADMERMA
FROM TABLAMERMA m
INNER JOIN articulo a ON (a.id_articulo = m.ID_ARTICULO)
WHERE a.status = 1);

SELECT ID_ARTICULODETALLE, ARTICULO, SUM(CANTIDADMERMA) CANTIDADMERMA, SUM(CANTIDADRETIRADA) CANTIDADRETIRADA
FROM (
    Select 
		m.id_articulo AS ID_ARTICULODETALLE,
                m.ARTICULO, 
		SUM(m.CANTIDADMERMA) AS CANTIDADMERMA,
		0 AS CANTIDADRETIRADA
	FROM TABLAMERMA2 m
	GROUP BY m.id_articulo , m.ARTICULO
	UNION ALL
    Select 
		a.id_articulo AS ID_ARTICULODETALLE,
		a.nombre AS ARTICULO,
		0 AS CANTIDADMERMA,
		hmd.CANTIDADRETIRADA
	FROM historial_mermadetalle hmd
	INNER JOIN articulo a ON (a.id_articulo = hmd.ID_ARTICULO)
	WHERE hmd.id_sucursal = " & IDSucursal & " And hmd.id_historial_merma = " & id_historial_merma & " And hmd.status = 1
	AND DATE(hmd.fechamerma) = '" & funciones.ConvertirFechaaMysql(dtpFecha.Value.ToShortDateString) & "'
) T
GROUP BY ID_ARTICULODETALLE, ARTICULO;

DROP TEMPORARY TABLE IF EXISTS `TABLAMERMA`;
DROP TEMPORARY TABLE IF EXISTS `TABLAMERMA2`;")
            Else
                ' These rows are not grouped, so one article can appear more than once, and merma
                ' is fixed at 0. They are ordered newest first. The loop adds the first row for an
                ' article, and later rows then match it and are skipped, so the newest withdrawal
                ' is the one shown.
                dts = cnx.DataTable("SELECT
    a.id_articulo AS ID_ARTICULODETALLE,
    a.nombre AS ARTICULO,
    0 AS CANTIDADMERMA,
    hmd.CANTIDADRETIRADA
FROM historial_mermadetalle hmd
INNER JOIN articulo a ON (a.id_articulo = hmd.ID_ARTICULO)
WHERE hmd.id_sucursal = " & IDSucursal & " And hmd.id_historial_merma = " & id_historial_merma & " And hmd.status = 1
AND DATE(hmd.fechamerma) = '" & funciones.ConvertirFechaaMysql(dtpFecha.Value.ToShortDateString) & "'
ORDER BY hmd.fechamerma DESC;")
            End If
            If dts.Rows.Count > 0 Then
                For i As Integer = 0 To dts.Rows.Count - 1
                    Dim encontrado As Boolean = False
                    For j As Integer = 0 To grdMermaDetalles.Rows.Count - 1
                        ' This is a linear search of the grid for each result row. Values are
                        ' compared loosely, so it relies on column 0 holding the article id.
                        If dts.Rows(i)("ID_ARTICULODETALLE") = grdMermaDetalles.Rows(j).Cells(0).Value Then
                            encontrado = True
                            If existeinventario Then
                                ' With inventory, a row already in the grid has its merma and
                                ' withdrawn cells overwritten with the fresh totals rather than
                                ' added to.
                                grdMermaDetalles.Rows(j).Cells(2).Value = dts.Rows(i)("CANTIDADMERMA")
                                grdMermaDetalles.Rows(j).Cells(3).Value = dts.Rows(i)("CANTIDADRETIRADA")
                            Else

                            End If
                            Exit For
                        End If
                    Next
                    If encontrado = False Then
                        ' The cell order must match the grid columns: id, name, merma, withdrawn.
                        grdMermaDetalles.Rows.Add(dts.Rows(i)("ID_ARTICULODETALLE"), dts.Rows(i)("ARTICULO"), dts.Rows(i)("CANTIDADMERMA"), dts.Rows(i)("CANTIDADRETIRADA"))
                    End If
                Next
            End If
            funciones.AlternarColoresGrid(grdMermaDetalles)
            PanelDetalles.Visible = True
            grdMermaDetalles.Columns(1).ReadOnly = True
            grdMermaDetalles.Columns(2).ReadOnly = True
            ' Only the withdrawn quantity can be edited. The format shows 1234.5 as "1,234.50".
            grdMermaDetalles.Columns(3).ReadOnly = False
            grdMermaDetalles.Columns(3).DefaultCellStyle.Format = "###,##0.00"
        Catch ex As Exception
            ' On any error the message is logged, and the grid keeps whatever rows were added
            ' before the failure.
            cnx.Log(ex.Message, Me.Name, "ObtenerArticulosMerma")
        End Try
    End Sub

End Class
