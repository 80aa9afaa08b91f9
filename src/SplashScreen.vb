Public NotInheritable Class SplashScreen

    Private Sub initValues()
        ProgressBar_Splash.Value = 0
        Timer_Splash.Start()
        Timer_ProgressBar.Start()
        Version_System = "1.1.5.5"
        Version.Text = "Versión " & Version_System
        Copyright.Text = "Copyright © 2024"
    End Sub
    Private Sub SplashScreen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        initValues()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer_Splash.Tick
        Me.Hide()
        ' Stopped before the blocking ShowDialog so later ticks cannot open login again.
        Timer_Splash.Stop()
        My.Forms.FormLogin.ShowDialog()
    End Sub

    Private Sub Timer_ProgressBar_Tick(sender As Object, e As EventArgs) Handles Timer_ProgressBar.Tick
        ' Fifty ticks at the default 100 ms fill the bar in about 5 s, before the 8 s splash
        ' timer.
        ProgressBar_Splash.Maximum = 50
        ProgressBar_Splash.Value += 1
        If ProgressBar_Splash.Value = 50 Then
            Timer_ProgressBar.Stop()
        End If
    End Sub
End Class
