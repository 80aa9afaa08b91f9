''' <summary>
''' Shows a small reminder window that fades in at the bottom-right of the screen's working area,
''' loads the active scheduled events with their client names, and lets the user page through them
''' one at a time. Load fills worktable and shows the first row. The forward and back buttons share
''' posicion with it and refresh the same three labels and the "n/total" counter. Clicking the
''' picture box closes the form, which then fades out.
''' </summary>
Public Class FormRecordatorio
    Inherits System.Windows.Forms.Form

    Dim cnx As ClassConexion = New ClassConexion()
    Dim funciones As ClassFunciones = New ClassFunciones()

    ''' <summary>
    ''' Draws a 2-pixel solid navy border on all four edges of the area being repainted.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim thickness As Integer = 2
        Dim borderColor As Color = Color.Navy

        ControlPaint.DrawBorder(e.Graphics, e.ClipRectangle,
        borderColor, thickness, ButtonBorderStyle.Solid,
        borderColor, thickness, ButtonBorderStyle.Solid,
        borderColor, thickness, ButtonBorderStyle.Solid,
        borderColor, thickness, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Zero-based index of the row on display; the counter shows posicion + 1.
    ''' </summary>
    Dim posicion As Integer = 0
    Dim worktable As DataTable

    Private Sub FormRecordatorio_Load(sender As Object, e As EventArgs) Handles Me.Load


        With My.Computer.Screen.WorkingArea
            ' Aligns the form's lower-right corner with the working area's lower-right corner, so
            ' it sits just above the taskbar.
            Me.Location = New Drawing.Point(.Width - Me.Width, .Height - Me.Height)
        End With

        Me.Location = Me.Location


        ' Opacity runs 0, 0.2 … 1.0 over six steps of 100 ms, blocking the UI thread. The 1.1
        ' bound keeps the last step even if the Double sum drifts slightly.
        For i As Double = 0 To 1.1 Step 0.2

            Me.Opacity = i
            Me.Refresh()
            Threading.Thread.Sleep(100)
        Next

        ' Labels read columns by position: 0 is the client name, 1 the event date, 2 the
        ' information text.
        Dim sql As String = "SELECT CONCAT(c.nombre,' ', TRIM(c.apellido)) AS nombre,DATE(diaevento),informacion,count(*) from programacionevento pv inner join cliente c on c.id_cliente = pv.id_cliente WHERE pv.status = 1 group by id_programacionevento order by id_programacionevento;"
        worktable = cnx.DataTable(sql)
        ' With no active events there is no row to show: the counter and labels stay empty.
        If worktable.Rows.Count = 0 Then Return
        lblTotal.Text = posicion + 1 & "/" & worktable.Rows.Count
        lblCliente.Text = worktable.Rows(0).Item(0)
        lblDia.Text = worktable.Rows(0).Item(1)
        lblInformacion.Text = worktable.Rows(0).Item(2)
    End Sub

    Private Sub FormRecordatorio_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        ' Fades from 0.9 down to 0.1 over nine 50 ms steps.
        For i As Integer = 90 To 10 Step -10

            Me.Opacity = i / 100
            Me.Refresh()
            Threading.Thread.Sleep(50)

        Next
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        If worktable.Rows.Count = 0 Then Return


        ' Wraps from the last row to the first: with 3 rows, posicion 2 becomes 0 and the counter
        ' reads "1/3".
        If posicion >= worktable.Rows.Count - 1 Then
            posicion = 0
        Else
            posicion = posicion + 1
        End If
        lblCliente.Text = worktable.Rows(posicion).Item(0)
        lblDia.Text = worktable.Rows(posicion).Item(1)
        lblInformacion.Text = worktable.Rows(posicion).Item(2)
        lblTotal.Text = posicion + 1 & "/" & worktable.Rows.Count

    End Sub

    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        If worktable.Rows.Count = 0 Then Return

        ' Wraps from the first row to the last: with 3 rows, posicion 0 becomes 2 and the counter
        ' reads "3/3".
        If posicion <= 0 Then
            posicion = worktable.Rows.Count - 1
        Else
            posicion = posicion - 1
        End If

        lblCliente.Text = worktable.Rows(posicion).Item(0)
        lblDia.Text = worktable.Rows(posicion).Item(1)
        lblInformacion.Text = worktable.Rows(posicion).Item(2)
        lblTotal.Text = posicion + 1 & "/" & worktable.Rows.Count
    End Sub
End Class
