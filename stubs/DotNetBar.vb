' Stand-in for DevComponents DotNetBar (a commercial control suite): the Line and CircularProgress controls
' the designers use, drawn with plain Windows Forms.
Namespace DevComponents.DotNetBar
    ''' <summary>
    ''' Only OfficeXP is declared, whereas DotNetBar has many more styles; Style is stored here but
    ''' never read, so it leaves the drawing unchanged.
    ''' </summary>
    Public Enum eDotNetBarStyle
        OfficeXP
    End Enum

    ''' <summary>
    ''' Only Square is declared, whereas DotNetBar also has rounded and diagonal corners; CornerType
    ''' is never read here.
    ''' </summary>
    Public Enum eCornerType
        Square
    End Enum

    Public Class ElementStyle
        Public Property CornerType As eCornerType
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    ''' <summary>A line across the middle of the control, horizontal unless VerticalLine.</summary>
    Public Class Line
        Inherits Control

        Private vertical As Boolean

        Public Sub New()
            ResizeRedraw = True
        End Sub

        Public Property VerticalLine As Boolean
            Get
                Return vertical
            End Get
            Set(value As Boolean)
                vertical = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If vertical Then
                e.Graphics.DrawLine(SystemPens.ControlDark, Width \ 2, 0, Width \ 2, Height)
            Else
                e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height \ 2, Width, Height \ 2)
            End If
        End Sub
    End Class

    ''' <summary>A ring of spokes whose bright spoke turns while IsRunning.</summary>
    Public Class CircularProgress
        Inherits Control

        Private WithEvents timer As New Timer With {.Interval = 100}
        Private stepIndex As Integer

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New ElementStyle

        Public Property IsRunning As Boolean
            Get
                Return timer.Enabled
            End Get
            Set(value As Boolean)
                timer.Enabled = value
                Invalidate()
            End Set
        End Property

        Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
            stepIndex = (stepIndex + 1) Mod 12
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not IsRunning Then Return
            Dim cx As Single = Width / 2.0F, cy As Single = Height / 2.0F
            Dim r As Single = Math.Min(cx, cy) - 2
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            For i As Integer = 0 To 11
                Dim a As Double = i * Math.PI / 6
                Dim shade As Integer = If(i = stepIndex, 40, 200)
                Using pen As New Pen(Color.FromArgb(shade, shade, shade), Math.Max(2, r / 6))
                    e.Graphics.DrawLine(pen, CSng(cx + r / 2 * Math.Cos(a)), CSng(cy + r / 2 * Math.Sin(a)), CSng(cx + r * Math.Cos(a)), CSng(cy + r * Math.Sin(a)))
                End Using
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
