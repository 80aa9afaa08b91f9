' Stand-in for the Adobe Reader ActiveX control (AxAcroPDFLib.AxAcroPDF); there is no COM here. It shows
' the name of the file it was given.
Imports System.ComponentModel

Namespace AxAcroPDFLib
    Public Class AxAcroPDF
        Inherits Control
        Implements ISupportInitialize

        Private file As String = ""

        Public Sub New()
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        ''' <summary>The ActiveX state the designer saved; not used.</summary>
        Public Property OcxState As AxHost.State

        Public Function LoadFile(fileName As String) As Boolean
            file = fileName
            Invalidate()
            Return System.IO.File.Exists(fileName)
        End Function

        ''' <summary>There is no toolbar to show or hide.</summary>
        Public Sub setShowToolbar(showToolbar As Boolean)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim text As String = file
            If text <> "" AndAlso Not System.IO.File.Exists(text) Then text &= " (no existe)"
            TextRenderer.DrawText(e.Graphics, text, Font, ClientRectangle, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
