' Shows a live fingerprint reader feed on a form: it creates the capture object, registers itself
' as its event handler, starts capture when the form loads and stops it when the form closes.
' Reader events arrive through the EventHandler methods and become log lines, a scaled preview
' image and a panel colour chosen from the shared validoHuella value. Every screen update passes
' through the Invoke-based helpers near the end, because the events come from the capture library
' rather than the form's own thread.
Imports DPFP
Imports DPFP.Capture
Public Class CaptureForm
    Implements DPFP.Capture.EventHandler
    ''' <summary>
    ''' Stays Nothing if Init fails, so StartCapture and StopCapture check it before use.
    ''' </summary>
    Private Capturer As DPFP.Capture.Capture    ''Atributo para la captura de huellas
    Public retorna As String
    Dim huella As New ClassHuella

    ''' <summary>
    ''' Must run before StartCapture, because StartCapture does nothing while Capturer is Nothing.
    ''' </summary>
    Protected Overridable Sub Init()     ''Captura en tiempo real
        Try
            ' Resets the shared result to 0, so OnComplete shows light blue until the value
            ' changes.
            validoHuella = 0
            Capturer = New DPFP.Capture.Capture()

            retorna = ""
            If Not Capturer Is Nothing Then
                ' From here on the reader's callbacks reach the OnComplete, OnFinger and OnReader
                ' methods of this form.
                Capturer.EventHandler = Me
            Else
                SetPrompt("No pudo iniciarse la operación de captura")
            End If
        Catch ex As Exception

            ShowMsg("NO SE INICIO LA OPERACIÓN DE CAPTURA", ShowMsgImage.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' The bitmap is disposed when Using ends, which is safe only because DrawPicture waits on
    ''' Invoke and keeps a scaled copy.
    ''' </summary>
    Protected Overridable Sub Process(ByVal Sample As DPFP.Sample)      ''Procesa el resultado luego de la captura
        Using bmp As Bitmap = ConvertSampleToBitmap(Sample)
            DrawPicture(bmp)
        End Using
    End Sub

    Protected Function ConvertSampleToBitmap(ByVal Sample As DPFP.Sample) As Bitmap     ''Convierte la muestra en imagen
        Dim convertor As New DPFP.Capture.SampleConversion()
        Dim bitmap As Bitmap = Nothing
        ' The converter fills the ByRef bitmap; the Nothing start value is replaced by the
        ' converted image.
        convertor.ConvertToPicture(Sample, bitmap)
        Return bitmap
    End Function

    ''' <summary>
    ''' Returns a feature set only when extraction reports Good feedback and Nothing for any other
    ''' result, so callers must check for Nothing.
    ''' </summary>
    Protected Function ExtractFeatures(ByVal Sample As DPFP.Sample, ByVal Purpose As DPFP.Processing.DataPurpose) As DPFP.FeatureSet
        Dim Extractor As New DPFP.Processing.FeatureExtraction()
        ''Fabrica los caracteristiccas de la huella.
        Dim feedback As CaptureFeedback = CaptureFeedback.None
        Dim features As New FeatureSet()

        Extractor.CreateFeatureSet(Sample, Purpose, feedback, features)
        If feedback = CaptureFeedback.Good Then
            Return features
        Else
            Return Nothing
        End If
    End Function

    protected Sub StartCapture()
        If Not Capturer Is Nothing Then
            Try
                Capturer.StartCapture()
                ' The prompt changes only if StartCapture did not throw; on failure the catch
                ' shows a different prompt.
                SetPrompt("Ahora puedes usar el lector de huella.")
            Catch ex As Exception
                SetPrompt("No se pudo iniciar la captura")
                
            End Try
        End If
    end sub

    protected Sub StopCapture()
        If Not Capturer Is Nothing Then
            Try
                Capturer.StopCapture()
            Catch ex As Exception
                SetPrompt("No se pudo terminar la captura.")
            End Try
        End If
    End Sub

    Private Sub CaptureForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Init creates Capturer before StartCapture uses it, so these two calls must stay in this
        ' order.
        Init()
        StartCapture()
    End Sub
    Private Sub CaptureForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        StopCapture()
    End Sub

#Region " Event Handlers "
    ''' <summary>
    ''' Draws the sample first, then colours Panel1 from validoHuella: 1 gives green, 2 gives red,
    ''' and 0 or any other value gives light blue.
    ''' </summary>
    Public Sub OnComplete(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal Sample As Sample) Implements DPFP.Capture.EventHandler.OnComplete
        Process(Sample)

        Select Case validoHuella
            Case 1
                Invoke(New FunctionCall(AddressOf _SetPanelColor), New Object() {Color.Green})
            Case 2
                Invoke(New FunctionCall(AddressOf _SetPanelColor), New Object() {Color.Red})
            Case 0
                Invoke(New FunctionCall(AddressOf _SetPanelColor), New Object() {Color.LightBlue})
            Case Else
                Invoke(New FunctionCall(AddressOf _SetPanelColor), New Object() {Color.LightBlue})
        End Select
    End Sub

    Public Sub OnFingerGone(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerGone
        MakeReport("El dedo fue removido del lector de huella.")
    End Sub

    Public Sub OnFingerTouch(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerTouch
        MakeReport("El lector de huella detecto el touch.")
    End Sub

    Public Sub OnReaderConnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderConnect
        MakeReport("El lector de huella esta conectado.")
    End Sub

    Public Sub OnReaderDisconnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderDisconnect
        MakeReport("El lector de huella esta desconectado.")
    End Sub

    ''' <summary>
    ''' Any feedback other than Good, of whatever kind, is reported as poor quality.
    ''' </summary>
    Public Sub OnSampleQuality(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal CaptureFeedback As DPFP.Capture.CaptureFeedback) Implements DPFP.Capture.EventHandler.OnSampleQuality
        If CaptureFeedback = DPFP.Capture.CaptureFeedback.Good Then
            MakeReport("La calidad de la huella es buena")
        Else
            MakeReport("La calidad de la huella es pobre.")
        End If
    End Sub

#End Region

#Region " Helpers (Update UI) "

    ''' <summary>
    ''' Each public helper wraps its private twin in Invoke, which runs it on the form's thread and
    ''' waits for it to finish.
    ''' </summary>
    Protected Sub SetStatus(ByVal status)
        Invoke(New FunctionCall(AddressOf _SetStatus), New Object() {status})
    End Sub
    Private Sub _SetStatus(ByVal status)
        StatusLine.Text = status
    End Sub

    Protected Sub SetPrompt(ByVal text)
        Invoke(New FunctionCall(AddressOf _SetPrompt), New Object() {text})
    End Sub
    Private Sub _SetPrompt(ByVal text)
        Prompt.Text = text
    End Sub

    Protected Sub MakeReport(ByVal status)
        Invoke(New FunctionCall(AddressOf _MakeReport), New Object() {status})
    End Sub
    Private Sub _MakeReport(ByVal status)
        ' vbCr plus vbLf ends each report with CR LF, so every message goes on its own line of
        ' StatusText.
        StatusText.AppendText(status + vbCr + vbLf)
    End Sub

    Protected Sub DrawPicture(ByVal bmp)
        Invoke(New FunctionCall(AddressOf _DrawPicture), New Object() {bmp})
    End Sub

    ''' <summary>
    ''' Scales bmp to the PictureBox size as a new bitmap that the form keeps, so the caller may
    ''' dispose the original.
    ''' </summary>
    Private Sub _DrawPicture(ByVal bmp)
        Dim oldImage As Image = Picture.Image
        Picture.Image = New Bitmap(bmp, Picture.Size)
        ' The previous image is disposed only after it has been replaced, so the PictureBox never
        ' holds a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub _SetPanelColor(ByVal c)
        Panel1.BackColor = c
    End Sub
#End Region

    Private Sub Label1_TextChanged(sender As Object, e As EventArgs) Handles Label1.TextChanged
        ' Keeps the label centred after its text changes: with a client width of 400 and a label
        ' width of 100, Left = 200 - 50 = 150.
        Label1.Left = Me.ClientSize.Width \ 2 - Label1.Width \ 2
    End Sub
End Class
