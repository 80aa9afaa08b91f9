''' <summary>
''' Shows the current branch's items that have reminders on, are not yet acknowledged and are below
''' their minimum stock, and lets a coordinator acknowledge them. ValidarStock runs the same query
''' and filter but only reports whether any such item exists. When the form is shown, ArticuloStock
''' fills the grid. The button runs an authorization dialog, and if it succeeds, marks every listed
''' item as notified and disposes the form. Query errors are logged, leaving the grid empty or the
''' result False.
''' </summary>
Public Class FormMsgStock
    Dim cnx As New ClassConexion
    Private Sub btnEnterado_Click(sender As Object, e As EventArgs) Handles btnEnterado.Click
        FormAutorizacionesSimples.opcion = "COORDINADOR"
        If FormAutorizacionesSimples.Visible = False Then
            ' ShowDialog blocks until the dialog closes, so the supervisor check below sees its
            ' result.
            FormAutorizacionesSimples.ShowDialog()
        End If
        ' If either ID is still unset, nothing is updated and the form stays open.
        If IDUsuarioSupervisor <> Nothing And IDUsuarioSupervisorSuc <> Nothing Then
            If dgvArticulos.Rows.Count > 0 Then
                For i = 0 To dgvArticulos.Rows.Count - 1
                    ' Setting aviso to 1 drops the item from both queries, which require aviso =
                    ' 0.
                    cnx.manipuladorDatos("update inventario set aviso = 1 where id_articulo = " & dgvArticulos.Rows(i).Cells("id_articulo").Value & " and id_sucursal = " & IDSucursal, False)
                Next
            End If
            Me.Dispose()
        End If
    End Sub
    Private Sub ArticuloStock()
        Try
            Dim sql As String
            sql = "select i.id_articulo,a.nombre,existencia,minimo from inventario i inner join articulo a on i.id_articulo = a.id_articulo where i.recordar = 1 and aviso = 0 and i.status = 1 and i.id_sucursal = " & IDSucursal & ";"
            Dim dtArticulos As DataTable = cnx.DataTable(sql)
            If dtArticulos.Rows.Count > 0 Then
                For Each rowa As DataRow In dtArticulos.Rows
                    ' Column 2 is existencia and column 3 is minimo; the test is strict, so stock
                    ' 5 with minimum 5 is skipped and stock 4 is listed.
                    If rowa(2) < rowa(3) Then
                        'esta en minimo y no le recordaron 
                        dgvArticulos.Rows.Add(rowa(0), rowa(1), rowa(2), rowa(3))
                    End If
                Next
            End If
            If dgvArticulos.Rows.Count > 0 Then
                For i = 0 To dgvArticulos.Rows.Count - 1
                    ' Even rows are blue and odd rows are yellow, giving alternating stripes.
                    If i Mod 2 = 0 Then
                        dgvArticulos.Rows(i).DefaultCellStyle.BackColor = Color.LightBlue
                    Else
                        dgvArticulos.Rows(i).DefaultCellStyle.BackColor = Color.LightYellow
                    End If
                Next

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "ArticuloStock")
        End Try
    End Sub
    Public Function ValidarStock()
        Dim cont As Integer
        Dim sql As String
        Dim Resp As Boolean = False
        cont = 0
        Try
            sql = "select i.id_articulo,a.nombre,existencia,minimo from inventario i inner join articulo a on i.id_articulo = a.id_articulo where i.recordar = 1 and aviso = 0 and i.status = 1 and i.id_sucursal = " & IDSucursal & ";"
            Dim dtArticulos As DataTable = cnx.DataTable(sql)
            If dtArticulos.Rows.Count > 0 Then
                For Each rowa As DataRow In dtArticulos.Rows
                    ' Same condition as the grid filter, so True means the grid would get rows.
                    If rowa(2) < rowa(3) Then
                        cont = cont + 1
                    End If
                Next
            End If
            If cont <> 0 Then
                Resp = True
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "ArticuloStock")
        End Try

        Return Resp
    End Function
    Private Sub FormMsgStock_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ArticuloStock()
    End Sub
End Class
