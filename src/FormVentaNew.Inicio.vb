' Validates special promotions and pending "no te bajes" sales, prepares the sale screen, and
' builds the product family buttons. On load the sale table is created through ventas. When shown,
' the form applies window permissions, turns panels and line shapes orange for a "no te bajes"
' sale, and then clears itself with Limpiar. fnvalidarpromocionespecial reads ventas.VentaTable.
' CrearBotonesFamilia fills the shared BotonFamilia array, RecordCount and Recorrer before showing
' the family buttons.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms


Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LineShape1 through LineShape5 are the shapes recolored in FormVenta_Shown when
    ''' esVentaNoTeBajes is set.
    ''' </summary>
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape

#Region "Funciones"

    ''' <summary>
    ''' Returns False and shows a message at the first special promotion whose items don't add up.
    ''' Any other case returns True, including an empty grid or a sale with no promotions,
    ''' except an error while checking, which returns False.
    ''' </summary>
    Private Function fnvalidarpromocionespecial() As Boolean
        Dim Total As Decimal = 0
        Try
            If DataGridVenta.Rows.Count > 0 Then
                If ventas.VentaTable.Rows.Count > 0 Then
                    ' Each row with especial '1' and a non-null cantidad is treated as one
                    ' promotion whose component rows are checked below.
                    Dim FilasPromociones As DataRow() = ventas.VentaTable.Select("especial = '1' AND cantidad not is null")
                    If FilasPromociones.Length > 0 Then
                        Dim p As Integer = 0
                        For p = 0 To FilasPromociones.Length - 1 Step 1
                            ' Total is reset for each promotion so component sums don't carry over
                            ' from the previous one.
                            Total = 0
                            ' Components are rows whose id_depende matches the promotion's
                            ' id_articulo and that carry a cantidad_extra. The id is placed inside
                            ' quotes in the filter text.
                            Dim Filas As DataRow() = ventas.VentaTable.Select("id_depende = '" & FilasPromociones(p).Item("id_articulo") & "' AND cantidad_extra not is null")
                            If Filas.Length > 0 Then
                                Dim i As Integer = 0
                                For i = 0 To Filas.Length - 1 Step 1
                                    Total = Total + Filas(i).Item("cantidad_extra")
                                Next
                                ' The allowed amount is cantidadespecial times cantidad. For
                                ' example, 3 and 2 allow 6: a total of 7 fails as too many, 5
                                ' fails as incomplete, and only exactly 6 moves on to the next
                                ' promotion.
                                If Total > (FilasPromociones(p).Item("cantidadespecial") * FilasPromociones(p).Item("cantidad")) Then
                                    ShowMessage.ShowMsg("La promoción " & FilasPromociones(p).Item("articulo") & " tiene más productos de los permitidos.", ShowMsgImage.Alert, "RESTAURANTE EJEMPLO")
                                    Return False
                                ElseIf Total < (FilasPromociones(p).Item("cantidadespecial") * FilasPromociones(p).Item("cantidad")) Then
                                    ShowMessage.ShowMsg("La promoción " & FilasPromociones(p).Item("articulo") & " NO ha sido completada.", ShowMsgImage.Alert, "RESTAURANTE EJEMPLO")
                                    Return False
                                End If
                            Else
                                ' A promotion with no component rows at all is reported as
                                ' incomplete.
                                ShowMessage.ShowMsg("La promoción " & FilasPromociones(p).Item("articulo") & " NO ha sido completada.", ShowMsgImage.Alert, "RESTAURANTE EJEMPLO")
                                Return False
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any error is logged and counts as a failed validation rather than a pass.
            cnx.Log(ex.Message, Me.Name, "fnvalidarpromocionespecial")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when a "no te bajes" sale from today is still pending (STATUS = 1). In
    ''' that case it warns and opens the pending-sales list. No matching row leaves the result
    ''' False.
    ''' </summary>
    Private Function fnValidaVtatmpNoTeBajes()
        Dim valorNoTeBajes As String
        Dim VtaTmpNTB As Boolean = False
        Try
            ' The query only matches today's rows with STATUS 1 and NOTEBAJES 1, and LIMIT 1 means
            ' at most one value comes back.
            valorNoTeBajes = cnx.DevolverCAMPO(Me.Name, "SELECT NOTEBAJES FROM ventatmp WHERE DATE(FECHAALTA) = CURDATE() AND STATUS = 1 AND NOTEBAJES = 1 LIMIT 1;")
            If valorNoTeBajes <> "" Then
                ' CBool turns numeric text such as "1" into True.
                VtaTmpNTB = CBool(valorNoTeBajes)
            End If
            If VtaTmpNTB Then
                ShowMessage.ShowMsg("EXISTE UNA VENTA NO TE BAJES PENDIENTE, FAVOR DE IMPRIMIRLA.")
                ' The pending-sales list is opened by calling the button handler directly, with a
                ' new placeholder sender and no event args.
                btnPendientes_Click(New Object, Nothing)
            End If
        Catch ex As Exception
            ' After an error the function still returns VtaTmpNTB, which stays False if the
            ' failure came before it was set.
            cnx.Log(ex.Message, Me.Name, "fnValidaVtatmpNoTeBajes")
        End Try
        Return VtaTmpNTB
    End Function

#End Region

    Private Sub FormVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The sale table has to exist before anything reads ventas.VentaTable, including the
        ' promotion check.
        ventas.CrearDataTableVenta()

    End Sub

    Private Sub FormVenta_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        perfil.PermisosVentana(Me)
        If esVentaNoTeBajes Then
            Me.Text = "Venta No Te Bajes"
            Me.Panel1.BackColor = Color.DarkOrange
            Me.Panel2.BackColor = Color.DarkOrange
            Me.Panel3.BackColor = Color.DarkOrange
            Me.Panel7.BackColor = Color.DarkOrange
            Me.Panel8.BackColor = Color.DarkOrange
            Me.panel9.BackColor = Color.DarkOrange
            Me.TextBox1.BackColor = Color.DarkOrange
            Me.PanelVentasPendientes.BackColor = Color.DarkOrange
            Me.PanelArticulosGral.BackColor = Color.DarkOrange
            Me.LineShape1.BorderColor = Color.DarkOrange
            Me.LineShape1.SelectionColor = Color.DarkOrange
            Me.LineShape2.BorderColor = Color.DarkOrange
            Me.LineShape2.SelectionColor = Color.DarkOrange
            Me.LineShape3.BorderColor = Color.DarkOrange
            Me.LineShape3.SelectionColor = Color.DarkOrange
            Me.LineShape4.BorderColor = Color.DarkOrange
            Me.LineShape4.SelectionColor = Color.DarkOrange
            Me.LineShape5.BorderColor = Color.DarkOrange
            Me.LineShape5.SelectionColor = Color.DarkOrange
        End If
        ' Limpiar(False) runs for both kinds of sale, after any recoloring.
        Limpiar(False)
    End Sub

#Region "BOTONES DE FAMILIA DE ARTICULO"
    Private Sub CrearBotonesFamilia()
        Try

            RecordCount = 0
            ' Lists active, non-consumption families that have at least one sellable, active
            ' article enabled at this branch, skipping names containing RAPPI. The group by gives
            ' one row per family, ORDEN sets the button order, and a null name shows as S/FAMILIA.
            Dim MyDataReader As MySqlDataReader = cnx.consulta(" SELECT f.id_familia, if(f.familia is null,'S/FAMILIA',f.familia) as familia FROM familia f  INNER join articulo a on (a.id_familia = f.id_familia)  INNER JOIN ARTICULOPORSUCURSAL APS ON (APS.ID_ARTICULO = A.ID_ARTICULO) where f.status = 1 and a.venta=1 and a.status=1 and f.consumo=0  AND APS.STATUS=1 AND NOT f.FAMILIA LIKE '%RAPPI%' AND APS.ID_SUCURSAL = '" & IDSucursal & "'  group by f.id_familia order by f.ORDEN asc;")

            Dim i As Integer = 0

            While MyDataReader.Read
                ' ReDim Preserve can only resize the last dimension, so each family adds a column:
                ' row 0 holds the id and row 1 the name. After three families the bounds are (1,
                ' 2).
                ReDim Preserve BotonFamilia(1, i)
                BotonFamilia(0, i) = MyDataReader.GetValue(0)
                BotonFamilia(1, i) = MyDataReader.GetValue(1)
                i += 1
                RecordCount += 1
            End While
            MyDataReader.Close()
            ' The reader is closed before the connection is released.
            cnx.Desconecta()
            ' Recorrer starts at 0, so the buttons are shown from the first family.
            Recorrer = 0
            MostrarBotonesFamilia(Recorrer)

        Catch ex As MySqlException
            ' If the query fails, the error is logged and MostrarBotonesFamilia is never reached.
            cnx.Log(ex.Message, Me.Name, "CrearBotones")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CrearBotones")
        End Try
    End Sub

#End Region


End Class
