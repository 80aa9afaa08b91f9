' Shows, in a grid, the courtesies authorized by IDUsuario at branch IDUsuarioSuc. When the form
' is shown, it checks the box, sets both dates to today and loads only unredeemed courtesies, with
' no date filter. The search button builds an extra SQL condition from the dates and the checkbox
' and passes it to mostrarCortesias. After each load, PintarGrid colors the rows by the redeemed
' column.
Imports MySql.Data.MySqlClient

Public Class FormResporteCortesiasSucursal
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

#Region "BOTONES"
    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
#End Region
    Private Sub FormResporteCortesiasSucursal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        checkCajeadas.Checked() = True
        DataGridView1.Rows.Clear()
        date1.Value() = Now()
        date2.Value() = Now()

        mostrarCortesias(" and c.canjeado=0 ")
    End Sub

    Public Sub mostrarCortesias(condicion As String)
        Try
            DataGridView1.Rows.Clear()
            Dim consulta As MySqlDataReader
            ' condicion is appended as-is after the WHERE clause, so it must start with " and ".
            ' Courtesies without an item show 'ARTÍCULO LIBRE', and the folio is the id joined to
            ' the code.
            consulta = cnx.consulta("select concat(c.id_cortesia,c.codigo) as folio,ifnull(concat(c.cantidad,'- ',a.nombre),'ARTÍCULO LIBRE') articulos, c.empresa,c.fechaalta,concat(u.nombre,' ',ifnull(u.apellido,'')) as autoriza,if(c.canjeado=1,'SI','NO') as canjeado, s.nombre,c.fechacanje from cortesia c left join articulo a on (a.id_articulo=c.id_articulo) inner join usuario u on (c.id_usuarioautoriza=u.id_usuario and c.ID_USUARIOAUTORIZASUCURSAL=u.id_sucursal) left join sucursal s on (s.id_sucursal=c.id_sucursalcanje) where c.status=1 and c.id_usuarioautoriza='" & IDUsuario & "' and c.id_usuarioautorizasucursal='" & IDUsuarioSuc & "' " & condicion)
            If consulta.HasRows = True Then
                While consulta.Read
                    ' Adds the eight values in query column order, so the grid needs matching
                    ' columns.
                    DataGridView1.Rows.Add(consulta.GetValue(0), consulta.GetValue(1), consulta.GetValue(2), consulta.GetValue(3), consulta.GetValue(4), consulta.GetValue(5), consulta.GetValue(6), consulta.GetValue(7))
                End While
            End If
            consulta.Close()
            cnx.Desconecta()

            PintarGrid()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "mostrarCortesias()")
        End Try
    End Sub

    Private Sub TSBuscar_Click(sender As Object, e As EventArgs) Handles TSBuscar.Click
        Dim condicion As String = ""
        ' date() drops the time, so with both dates set to today every courtesy created today
        ' matches.
        condicion += " and date(c.fechaalta) between '" & funciones.ConvertirFechaaMysql(CStr(date1.Value)) & "' and '" & funciones.ConvertirFechaaMysql(CStr(date2.Value)) & "' "

        If checkCajeadas.Checked = True Then
            condicion += " and c.canjeado=0 "
        End If

        mostrarCortesias(condicion)
    End Sub


    Private Sub PintarGrid()
        For Each item As DataGridViewRow In DataGridView1.Rows
            ' Reads the grid column named "canjeado", which the query fills with 'SI' or 'NO'.
            Dim IdColores As Object = item.Cells("canjeado").Value()
            If (IdColores = "SI") Then
                item.DefaultCellStyle.BackColor = Color.LightYellow
                item.DefaultCellStyle.ForeColor = Color.Black
            ElseIf (IdColores = "NO") Then
                item.DefaultCellStyle.BackColor = Color.LightGreen
                item.DefaultCellStyle.ForeColor = Color.Black
            End If
        Next
    End Sub

End Class
