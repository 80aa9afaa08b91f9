''' <summary>
''' Windows form whose only shown behavior is closing itself from its toolbar's exit button.
''' </summary>
Public Class FormConsultaCP

    ''' <summary>
    ''' The Handles clause binds this to ToolStripSalir's click, despite the method's name.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripSalir.Click
        Me.Close()
    End Sub
End Class
