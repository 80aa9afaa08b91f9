' Stand-in for the TaskBarNotifier pop-up control that FormPrincipal uses (its source is not part of the
' project): a borderless window that rises at the bottom right of the screen, stays, then sinks away,
' showing a title and a text, and raises TextClick and CloseButtonClick.
Public Class TaskBarNotifier
    Inherits Form

    Public Event CloseButtonClick As EventHandler
    Public Event TextClick As EventHandler

    Public Property TitleRectangle As Rectangle = New Rectangle(10, 10, 380, 20)
    Public Property TextRectangle As Rectangle = New Rectangle(10, 40, 380, 150)
    Public Property CloseButtonClickEnabled As Boolean = True
    Public Property TitleClickEnabled As Boolean
    Public Property TextClickEnabled As Boolean = True
    Public Property DrawTextFocusRect As Boolean = True
    Public Property KeepVisibleOnMouseOver As Boolean = True
    Public Property ReShowOnMouseOver As Boolean

    Private Enum Phase
        Hidden
        Appearing
        Staying
        Disappearing
    End Enum

    Private state As Phase = Phase.Hidden
    Private WithEvents timer As New Timer With {.Interval = 15}
    Private ReadOnly clock As New Stopwatch()
    Private showMs, stayMs, hideMs As Integer
    Private titleText As String = ""
    Private contentText As String = ""
    Private closeBitmap As Bitmap
    Private closeLocation As Point
    Private overText As Boolean

    Public Sub New()
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        TopMost = True
        DoubleBuffered = True
        BackColor = Color.LightYellow
        Size = New Size(400, 200)
    End Sub

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>The window takes the bitmap's size; pixels of the given colour are see-through.</summary>
    Public Sub SetBackgroundBitmap(image As Bitmap, transparencyColor As Color)
        BackgroundImage = image
        Size = image.Size
        TransparencyKey = transparencyColor
    End Sub

    Public Sub SetCloseBitmap(image As Bitmap, transparencyColor As Color, position As Point)
        image.MakeTransparent(transparencyColor)
        closeBitmap = image
        closeLocation = position
        Invalidate()
    End Sub

    ''' <summary>Times in milliseconds: rising, staying, sinking.</summary>
    Public Overloads Sub Show(title As String, content As String, timeToShow As Integer, timeToStay As Integer, timeToHide As Integer)
        titleText = title
        contentText = content
        showMs = timeToShow
        stayMs = timeToStay
        hideMs = timeToHide
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Location = New Point(area.Right - Width, area.Bottom)
        state = Phase.Appearing
        clock.Restart()
        timer.Start()
        MyBase.Show()
        Invalidate()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim mouseOver As Boolean = Bounds.Contains(Cursor.Position)
        Select Case state
            Case Phase.Appearing
                Dim part As Double = If(showMs <= 0, 1.0, Math.Min(1.0, clock.ElapsedMilliseconds / showMs))
                Top = area.Bottom - CInt(Height * part)
                If part >= 1.0 Then state = Phase.Staying : clock.Restart()
            Case Phase.Staying
                If KeepVisibleOnMouseOver AndAlso mouseOver Then
                    clock.Restart()
                ElseIf clock.ElapsedMilliseconds >= stayMs Then
                    state = Phase.Disappearing
                    clock.Restart()
                End If
            Case Phase.Disappearing
                If ReShowOnMouseOver AndAlso mouseOver Then
                    Top = area.Bottom - Height
                    state = Phase.Staying
                    clock.Restart()
                    Return
                End If
                Dim part As Double = If(hideMs <= 0, 1.0, Math.Min(1.0, clock.ElapsedMilliseconds / hideMs))
                Top = area.Bottom - Height + CInt(Height * part)
                If part >= 1.0 Then StopShowing()
        End Select
    End Sub

    Private Sub StopShowing()
        timer.Stop()
        state = Phase.Hidden
        Hide()
    End Sub

    Private Function CloseBounds() As Rectangle
        If closeBitmap Is Nothing Then Return Rectangle.Empty
        Return New Rectangle(closeLocation, closeBitmap.Size)
    End Function

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim nowOverText As Boolean = TextClickEnabled AndAlso TextRectangle.Contains(e.Location)
        Cursor = If(nowOverText OrElse (CloseButtonClickEnabled AndAlso CloseBounds().Contains(e.Location)), Cursors.Hand, Cursors.Default)
        If nowOverText <> overText Then
            overText = nowOverText
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        If overText Then overText = False : Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button <> MouseButtons.Left Then Return
        If CloseButtonClickEnabled AndAlso CloseBounds().Contains(e.Location) Then
            StopShowing()
            RaiseEvent CloseButtonClick(Me, EventArgs.Empty)
        ElseIf TextClickEnabled AndAlso TextRectangle.Contains(e.Location) Then
            RaiseEvent TextClick(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If closeBitmap IsNot Nothing Then e.Graphics.DrawImage(closeBitmap, closeLocation)
        Using titleFont As New Font(Font, FontStyle.Bold), textFont As New Font(Font, If(overText, FontStyle.Underline, FontStyle.Regular))
            TextRenderer.DrawText(e.Graphics, titleText, titleFont, TitleRectangle, Color.Black, TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            TextRenderer.DrawText(e.Graphics, contentText, textFont, TextRectangle, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Using
        If DrawTextFocusRect AndAlso overText Then ControlPaint.DrawFocusRectangle(e.Graphics, TextRectangle)
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        timer.Dispose()
        MyBase.OnFormClosed(e)
    End Sub
End Class
