''' <summary>
''' Reader dialog that enrols one finger (dedo) of a user (idUser, idUserSuc): it adds samples
''' until the enrolment template is ready, saves it through ClassHuella.GuardarHuella and closes.
''' A failed enrolment starts over.
''' </summary>
Public Class EnrollmentForm
    Inherits CaptureForm

    Public idUser As String
    Public idUserSuc As String
    Public dedo As String
    Private Enroller As DPFP.Processing.Enrollment
    Private huella As New ClassHuella

    Protected Overrides Sub Init()
        MyBase.Init()
        Text = "Registro de Huella"
        Enroller = New DPFP.Processing.Enrollment()
        UpdateStatus()
    End Sub

    Protected Overrides Sub Process(ByVal Sample As DPFP.Sample)
        MyBase.Process(Sample)
        Dim features As DPFP.FeatureSet = ExtractFeatures(Sample, DPFP.Processing.DataPurpose.Enrollment)
        If features Is Nothing Then
            MakeReport("La calidad de la huella es pobre, intente de nuevo.")
            Exit Sub
        End If
        Enroller.AddFeatures(features)
        UpdateStatus()
        Select Case Enroller.TemplateStatus
            Case DPFP.Processing.Enrollment.Status.Ready
                StopCapture()
                ' Saved on the form's thread, since GuardarHuella shows its result message.
                Invoke(New MethodInvoker(AddressOf Guardar))
            Case DPFP.Processing.Enrollment.Status.Failed
                Enroller.Clear()
                UpdateStatus()
        End Select
    End Sub

    Private Sub Guardar()
        huella.GuardarHuella(Enroller.Template, idUser, idUserSuc, dedo)
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub

    Private Sub UpdateStatus()
        SetStatus(String.Format("Muestras necesarias: {0}", Enroller.FeaturesNeeded))
    End Sub
End Class
