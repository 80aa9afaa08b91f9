Class SubMain
    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim SP As SplashScreen = New SplashScreen()
        ' ShowDialog blocks until the splash ends; only then does login run.
        SP.ShowDialog()
        Application.Run(New FormLogin)
    End Sub

End Class
