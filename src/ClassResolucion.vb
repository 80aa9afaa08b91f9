Imports System.Windows.Forms

Public Class ClassResolucion
    ''' <summary>
    ''' The key is the primary screen's pixel size as "WIDTHxHEIGHT". A size not listed, such as
    ''' 1366x768, takes Case Else.
    ''' </summary>
    Public Sub ajustarResolucion(ByVal formulario As Form)
        Dim resolucionAncho As String = Screen.PrimaryScreen.Bounds.Size.Width.ToString
        Dim resolucionAlto As String = Screen.PrimaryScreen.Bounds.Size.Height.ToString
        Dim resolucion As String = resolucionAncho & "x" & resolucionAlto
        Select Case resolucion
            Case "800x600"
                cambiarResolucion(formulario, 110, 110)
            Case "1024x768"
                cambiarResolucion(formulario, 96, 110)
            Case "1920x1080"
                cambiarResolucion(formulario, 50, 50)
            Case Else
                cambiarResolucion(formulario, 96, 96)
        End Select
    End Sub

    ''' <summary>
    ''' In Dpi mode the scale is the current DPI over the ancho x alto design dimensions. At 96 DPI
    ''' with 50x50, for example, that is 1.92.
    ''' </summary>
    Private Shared Sub cambiarResolucion(ByVal formulario As Form, ByVal ancho As Single, ByVal alto As Single)
        formulario.AutoScaleDimensions = New Drawing.SizeF(ancho, alto)
        formulario.AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi
        formulario.PerformAutoScale()
    End Sub
End Class
