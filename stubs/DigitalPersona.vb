' Stand-in for the DigitalPersona One Touch SDK (DPFP), a fingerprint reader that can't be had here.
' The reader gives the bytes of a file as the finger: its path is the environment variable DPFP_SAMPLE_FILE,
' by default "finger.bin" beside the exe. While capturing it reports a touch with that sample about every
' second; without the file it only reports the reader as connected. The features of a sample are a hash of
' its bytes, so the same file matches itself and no other.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Threading

Namespace DPFP
    Public Class Sample
        Friend Data As Byte() = New Byte() {}
    End Class

    Public Class FeatureSet
        Friend Data As Byte() = New Byte() {}
    End Class

    Public Class Template
        Private data As Byte() = New Byte() {}

        Public ReadOnly Property Bytes As Byte()
            Get
                Return data
            End Get
        End Property

        Public Sub DeSerialize(bytes As Byte())
            data = CType(bytes.Clone(), Byte())
        End Sub

        Friend Sub New(features As Byte())
            data = features
        End Sub

        Public Sub New()
        End Sub
    End Class
End Namespace

Namespace DPFP.Capture
    ''' <summary>
    ''' Only None and Good are declared, whereas the SDK's CaptureFeedback also has values for poor
    ''' samples, such as too light or too dark; this stub never reports a poor sample.
    ''' </summary>
    Public Enum CaptureFeedback
        None
        Good
    End Enum

    Public Interface EventHandler
        Sub OnComplete(Capture As Object, ReaderSerialNumber As String, Sample As Global.DPFP.Sample)
        Sub OnFingerGone(Capture As Object, ReaderSerialNumber As String)
        Sub OnFingerTouch(Capture As Object, ReaderSerialNumber As String)
        Sub OnReaderConnect(Capture As Object, ReaderSerialNumber As String)
        Sub OnReaderDisconnect(Capture As Object, ReaderSerialNumber As String)
        Sub OnSampleQuality(Capture As Object, ReaderSerialNumber As String, CaptureFeedback As CaptureFeedback)
    End Interface

    Public Class Capture
        Private Const Serial As String = "STANDIN-0001"
        Private running As Boolean
        Private worker As Thread

        Public Property EventHandler As Global.DPFP.Capture.EventHandler

        Public Sub StartCapture()
            If running Then Return
            running = True
            worker = New Thread(AddressOf Run) With {.IsBackground = True}
            worker.Start()
        End Sub

        Public Sub StopCapture()
            running = False
        End Sub

        Private Sub Run()
            Try
                Dim handler = EventHandler
                If handler Is Nothing Then Return
                handler.OnReaderConnect(Me, Serial)
                While running
                    Thread.Sleep(800)
                    Dim path As String = Environment.GetEnvironmentVariable("DPFP_SAMPLE_FILE")
                    If String.IsNullOrEmpty(path) Then path = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "finger.bin")
                    If Not running OrElse Not File.Exists(path) Then Continue While
                    handler.OnFingerTouch(Me, Serial)
                    handler.OnSampleQuality(Me, Serial, CaptureFeedback.Good)
                    handler.OnComplete(Me, Serial, New Global.DPFP.Sample With {.Data = File.ReadAllBytes(path)})
                    If running Then handler.OnFingerGone(Me, Serial)
                End While
            Catch ex As Exception
                ' The form that handled the events has closed; the reader stops.
                running = False
            End Try
        End Sub
    End Class

    ''' <summary>Shows the sample's bytes as grey pixels, 16 bytes a row or more for a large sample.</summary>
    Public Class SampleConversion
        Public Sub ConvertToPicture(sample As Global.DPFP.Sample, ByRef bitmap As Bitmap)
            Dim side As Integer = Math.Max(16, CInt(Math.Ceiling(Math.Sqrt(sample.Data.Length))))
            bitmap = New Bitmap(side, side)
            For i As Integer = 0 To side * side - 1
                Dim v As Integer = If(i < sample.Data.Length, sample.Data(i), 255)
                bitmap.SetPixel(i Mod side, i \ side, Color.FromArgb(v, v, v))
            Next
        End Sub
    End Class
End Namespace

Namespace DPFP.Processing
    Public Enum DataPurpose
        Enrollment
        Verification
    End Enum

    Public Class FeatureExtraction
        Public Sub CreateFeatureSet(sample As Global.DPFP.Sample, purpose As DataPurpose, ByRef feedback As Global.DPFP.Capture.CaptureFeedback, ByRef features As Global.DPFP.FeatureSet)
            If sample Is Nothing OrElse sample.Data.Length = 0 Then
                feedback = Global.DPFP.Capture.CaptureFeedback.None
                Return
            End If
            If features Is Nothing Then features = New Global.DPFP.FeatureSet()
            Using sha As SHA256 = SHA256.Create()
                features.Data = sha.ComputeHash(sample.Data)
            End Using
            feedback = Global.DPFP.Capture.CaptureFeedback.Good
        End Sub
    End Class

    ''' <summary>Needs four samples of one finger; a sample of another finger fails the enrolment.</summary>
    Public Class Enrollment
        Public Enum Status
            Unknown
            Insufficient
            Ready
            Failed
        End Enum

        Private Const Needed As Integer = 4
        Private features As Byte()
        Private count As Integer
        Private result As Status = Status.Unknown

        Public Sub AddFeatures(featureSet As Global.DPFP.FeatureSet)
            If count = 0 Then features = featureSet.Data
            If Not features.SequenceEqual(featureSet.Data) Then
                result = Status.Failed
                Return
            End If
            count += 1
            result = If(count >= Needed, Status.Ready, Status.Insufficient)
        End Sub

        Public ReadOnly Property TemplateStatus As Status
            Get
                Return result
            End Get
        End Property

        Public ReadOnly Property FeaturesNeeded As Integer
            Get
                Return Math.Max(0, Needed - count)
            End Get
        End Property

        Public ReadOnly Property Template As Global.DPFP.Template
            Get
                If result <> Status.Ready Then Return Nothing
                Return New Global.DPFP.Template(features)
            End Get
        End Property

        Public Sub Clear()
            features = Nothing
            count = 0
            result = Status.Unknown
        End Sub
    End Class
End Namespace

Namespace DPFP.Verification
    Public Class Verification
        ''' <summary>
        ''' Only Verified is kept, whereas the SDK's result also reports the false accept rate
        ''' achieved; the match here is exact byte equality, with no threshold.
        ''' </summary>
        Public Class Result
            Public Property Verified As Boolean
        End Class

        Public Sub Verify(featureSet As Global.DPFP.FeatureSet, template As Global.DPFP.Template, ByRef result As Result)
            If result Is Nothing Then result = New Result()
            result.Verified = featureSet IsNot Nothing AndAlso template IsNot Nothing AndAlso featureSet.Data.SequenceEqual(template.Bytes)
        End Sub
    End Class
End Namespace
