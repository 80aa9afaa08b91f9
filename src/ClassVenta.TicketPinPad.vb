' Gathers the data for a sale receipt paid through a card terminal, and renders a QR image to
' print on it. The fill function clears a DataSet shared across the class. It then loads four
' named tables into it: branch address, sale header, loyalty-points movement and the terminal
' response log. Each query is limited to an active sale of the current branch. The QR function
' reads both the encoded text and the output path from configuration rows, saves the image to disk
' and returns the bitmap.
Imports MySql.Data.MySqlClient
Imports WindowsApplication1.ClassConexion
Imports System.IO
Imports WindowsApplication1.ModuloVariablesGlobales
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports System.Drawing.Imaging

Partial Public Class ClassVenta


    ''' <summary>
    ''' Fills the tables one after another. An exception skips every later fill, so the tables after
    ''' the failing query stay empty, and the partly filled DataSet is still returned.
    ''' </summary>
    Function llenarDataSetTicketPinPad(ByVal ID_venta As Integer) As DataSet
        Try
            'Information de la venta
            ticket.Reset()
            ' Builds one address string. The interior-number part appears only when NUMEROINT is
            ' not null; otherwise a blank is inserted.
            cnx.DataAdapter(" select s.id_sucursal, s.nombre, UPPER(concat(s.calle,' ',s.numero,' ', if(s.NUMEROINT is null,' ',concat(' INT. ',s.numeroint)),' ',co.NOMBRE,'  CP  ',cod.cp,'  ',c.ciudad, ', ', e.estado, ' TEl. ', s.telefono)) as direccion, s.telefono from venta v  inner join sucursal s on (v.id_sucursal = s.id_sucursal) inner join colonia co on (s.id_colonia = co.ID_COLONIA AND s.ID_COLONIASUCURSAL = co.id_sucursal) inner join cp cod on (cod.id_cp = co.id_cp AND co.ID_CPSUCURSAL = cod.id_sucursalalta) inner join ciudad c on (cod.id_ciudad = c.id_ciudad) inner join estado e on(e.id_estado = c.id_estado) where v.id_venta='" & ID_venta & "' and v.status=1 and v.id_sucursal='" & IDSucursal & "'; ").Fill(ticket, "sucursal")

            ' The first statement stores the special-promotion price, scaled by units sold over
            ' the promotion's unit count, in a session variable. For example, a price of 50 with 6
            ' units sold and a count of 3 gives 100. The second statement adds that amount to the
            ' subtotal, and IFNULL makes it 0 when no special promotion applies. Both statements
            ' are sent in one command text because the SELECT reads the variable. Cambio is cash
            ' minus the total paid. When the sale type is 6, cash shows as 0 and only the type
            ' name is printed; otherwise the distinct payment types are appended.
            cnx.DataAdapter(" SET @preciopromocionespecial = (SELECT precio * (cantidadarticulo / CANTIDADESPECIAL) Precio 
FROM (
SELECT  DISTINCT p.ID_PROMOCION ,SUM(vd.cantidad) cantidadarticulo
FROM venta v
INNER JOIN ventadetalle vd ON vd.id_venta = v.id_venta AND vd.ID_VENTASUCURSAL = v.id_sucursal AND vd.status = 1
INNER JOIN promocion p on p.ID_PROMOCION = vd.id_promocion
WHERE v.id_venta = '" & ID_venta & "' AND v.status = 1 AND v.id_sucursal = '" & IDSucursal & "' AND p.especial = 1
) T
INNER JOIN promocion p ON p.id_promocion = t.id_promocion);
 SELECT id_venta,fechaalta,hora,id_cliente,id_sucursal,totalpago,efectivo,id_tarjetapuntos,cambio,subtotal+IFNULL(@preciopromocionespecial,0) subtotal,tipoventa,PARALLEVAR, plataforma, comisiontarjeta  FROM (  select LPAD(v.id_venta,8,'0') as id_venta, DATE_FORMAT(v.FECHAALTA, '%d/%m/%Y') as FECHAALTA, DATE_FORMAT(v.FECHAALTA, '%H:%i') as hora, " & _
                               " if(v.id_cliente is null,IF(v.id_clienteremoto is null,0,v.id_clienteremoto),v.id_cliente) as id_cliente, if(v.id_sucursal is null,0,v.id_sucursal) as id_sucursal, " & _
                               " v.pagototal as totalpago, " & _
                               " if(tv.id_tipoventa=6,0,v.efectivo) as efectivo, if(v.ID_TARJETAPUNTOS is null,0,v.ID_TARJETAPUNTOS) as id_tarjetapuntos, (v.efectivo-v.pagototal) as cambio, " & _
                               " (select round(sum(cantidad*costo),2) from ventadetalle where id_venta='" & ID_venta & "'  AND id_sucursal='" & IDSucursal & "' and status=1) as subtotal, " & _
                               " if(tv.id_tipoventa = 6,tv.tipo, concat(tv.tipo,' ',group_concat(DISTINCT tp.tipo))) as tipoventa,PARALLEVAR,'' as plataforma, vdp.comisiontarjeta " & _
                               " from venta v " & _
                               " INNER JOIN tipoventa tv ON (tv.id_tipoventa=v.id_tipoventa) " & _
                               " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " & _
                               " inner join tipopagoventa tp on (tp.id_tipopagoventa=vdp.ID_TIPOPAGOVENTA) " & _
                               " where v.id_venta='" & ID_venta & "' AND v.status=1 and v.id_sucursal='" & IDSucursal & "') T;").Fill(ticket, "venta")

            ' Inner joins mean the table gets no row when the sale has no points movements. Saldo
            ' is 0 when no points card is attached to the sale.
            cnx.DataAdapter(" select if(tpm.PUNTOSCANJEADOS is null,0,sum(tpm.PUNTOSCANJEADOS)) as puntosgastados, " &
                        " if(tpm.PUNTOSGENERADOS is null,0,sum(tpm.PUNTOSGENERADOS)) as puntosgenerados, " &
                        " if(tp.numero is null,null,tp.numero) as tarjetapuntos, " &
                        " if(sum(tpm.cantidad*tpm.costo) is null,0,sum(tpm.cantidad*tpm.costo)) as ahorropuntos, " &
                        " if(v.id_tarjetapuntos is null,0,v.SALDOPUNTOS)/*if(v.SALDOPUNTOS is null,0,v.SALDOPUNTOS)*/ as saldo from venta v " &
                        " inner join tarjetapuntosmovimiento tpm on (tpm.id_venta = v.id_venta and tpm.id_ventasucursal = v.id_sucursal) " &
                        " inner join tarjetapuntos tp on (tpm.id_tarjetapuntos = tp.id_tarjetapuntos AND tpm.id_tarjetapuntossucursal = tp.id_sucursal) " &
                        " where v.id_venta='" & ID_venta & "' AND tpm.id_venta='" & ID_venta & "'  AND v.status=1 and v.id_sucursal='" & IDSucursal & "';").Fill(ticket, "tarjetapuntos")

            ' LOGPINPAD is filtered only by sale id. The EXISTS clause returns rows only when that
            ' sale is active in the current branch.
            cnx.DataAdapter("SELECT m_paywresult,m_paywcode,m_text,m_getAffiliation,m_getControlNumber,m_GetCardType,m_GetCardBrand,m_GetIssuingBank
,m_GetAuthResult,m_GetAuthCode,m_GetAuthReqDate,m_GetCustRespDate,m_GetAuthRespDate,m_GetBin,m_GetPan,m_GetCardExpireDate
,m_GetEntryMode,m_GetCommConf,m_GetPaywReference
FROM LOGPINPAD WHERE ID_VENTA = " & ID_venta & " AND EXISTS (SELECT 1 FROM venta v WHERE v.id_venta = " & ID_venta & " AND v.status=1 and v.id_sucursal='" & IDSucursal & "');").Fill(ticket, "dtRespuestaPinpad")
        Catch ex As Exception
            ' Logs only the message text and then falls through to the return.
            cnx.Log(ex.Message, "classVenta", "llenarDataSetTicket()")
        End Try
        ' Returns the shared instance itself, so the next call resets the same object a caller may
        ' still hold.
        Return ticket
    End Function

    Function fnGeneraImagenQr() As Bitmap
        Try
            ' Level H is the highest QR error-correction level, which tolerates the most damage to
            ' the printed code.
            Dim n = New QrEncoder(ErrorCorrectionLevel.H)

            Dim code = New QrCode()
            ' Renders at a fixed 400 pixels with no quiet-zone margin.
            Dim renderer = New GraphicsRenderer(New FixedCodeSize(400, QuietZoneModules.Zero))
            Dim ms = New MemoryStream()
            Dim SalidaIMG As String = ""
            Dim QR As String = ""
            QR = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'URL PARA QR EN TICKET';")
            n.TryEncode(QR, code)
            renderer.WriteToStream(code.Matrix, ImageFormat.Png, ms)
            Dim b = New Bitmap(ms)
            ' Scales the 400-pixel render down to a 200×200 copy, so the source bitmap and the
            ' stream can be released right after.
            Dim bmp As New Bitmap(b, New Size(New Point(200, 200)))
            b.Dispose()
            ms.Dispose()
            SalidaIMG = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'RUTA IMAGEN QR EN TICKET';")
            ' Writes the PNG to the configured path, replacing any file already there on each
            ' call.
            bmp.Save(SalidaIMG, ImageFormat.Png)
            Return bmp
        Catch ex As Exception
            cnx.Log(ex.ToString, "ClassVenta", "fnGeneraImagenQr")
            ' Callers receive Nothing after any failure, including a bad configured path.
            Return Nothing
        End Try
    End Function
End Class
