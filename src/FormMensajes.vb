''' <summary>
''' Shows the reminders that FormMovimientoInventarioSalida piles up in lbPendientes. They are
''' cleared on closing, so the next time only new reminders are listed.
''' </summary>
Public Class FormMensajes
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FormMensajes_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        lbPendientes.Items.Clear()
    End Sub
End Class
