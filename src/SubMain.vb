Class SubMain
    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim SP As SplashScreen = New SplashScreen()
        ' ShowDialog blocks until the splash ends; the login runs from the splash.
        SP.ShowDialog()
        ' The login that the splash opened shows the main window; the program runs while it is open.
        If FormPrincipal.Visible Then Application.Run(FormPrincipal)
    End Sub

End Class
