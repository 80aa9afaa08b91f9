''' <summary>
''' Reader dialog that checks a finger against a user's stored templates. Verify shows it and
''' returns when it closes: validoHuella is then 1 if a sample matched one of the templates, 2 if
''' the last sample matched none, and 0 (set by CaptureForm.Init) if no finger was read.
''' </summary>
Public Class VerificationForm
    Inherits CaptureForm

    Private Templates As DPFP.Template()
    Private Verificator As DPFP.Verification.Verification

    Public Sub Verify(ByVal templates As DPFP.Template())
        Me.Templates = templates
        ShowDialog()
    End Sub

    Protected Overrides Sub Init()
        MyBase.Init()
        Text = "Verificación de Huella"
        Verificator = New DPFP.Verification.Verification()
    End Sub

    Protected Overrides Sub Process(ByVal Sample As DPFP.Sample)
        MyBase.Process(Sample)
        ' A poor sample leaves the result as it was and the reader waits for another touch.
        Dim features As DPFP.FeatureSet = ExtractFeatures(Sample, DPFP.Processing.DataPurpose.Verification)
        If features Is Nothing Then
            MakeReport("La calidad de la huella es pobre, intente de nuevo.")
            Exit Sub
        End If
        validoHuella = 2
        For Each template As DPFP.Template In Templates
            Dim result As New DPFP.Verification.Verification.Result()
            Verificator.Verify(features, template, result)
            If result.Verified Then
                validoHuella = 1
                Exit For
            End If
        Next
        If validoHuella = 1 Then
            MakeReport("La huella corresponde al usuario.")
            ' Closed after OnComplete has coloured the panel.
            BeginInvoke(New MethodInvoker(AddressOf Close))
        Else
            MakeReport("La huella no corresponde al usuario.")
        End If
    End Sub
End Class
