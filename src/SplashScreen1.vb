' Splash form class holding a ClassFunciones instance; its load and shown handlers have empty
' bodies, and its DoWork and Tick methods carry no Handles clause.
Imports System.Windows.Forms
Imports System.ComponentModel

Public NotInheritable Class SplashScreen1
    Dim funciones As New ClassFunciones
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SplashScreen1_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs)

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)

    End Sub
End Class
