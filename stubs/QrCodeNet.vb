' Stand-in for Gma.QrCodeNet (QrCode.Net, not served): the encoder and renderer that ClassVenta uses,
' handing the encoding on to the QRCoder package.
Imports System.Drawing.Imaging
Imports System.IO
Imports QRCoder

Namespace Gma.QrCodeNet.Encoding
    ''' <summary>
    ''' Only H is declared, whereas QrCode.Net also has L, M and Q; TryEncode parses the level's
    ''' name into QRCoder's level of the same name.
    ''' </summary>
    Public Enum ErrorCorrectionLevel
        H
    End Enum

    ''' <summary>The code's modules, True for dark, without a quiet zone.</summary>
    Public Class BitMatrix
        Private ReadOnly bits(,) As Boolean

        Friend Sub New(width As Integer)
            ReDim bits(width - 1, width - 1)
        End Sub

        Public ReadOnly Property Width As Integer
            Get
                Return bits.GetLength(0)
            End Get
        End Property

        Default Public Property Item(i As Integer, j As Integer) As Boolean
            Get
                Return bits(i, j)
            End Get
            Friend Set(value As Boolean)
                bits(i, j) = value
            End Set
        End Property
    End Class

    Public Class QrCode
        Public Property Matrix As BitMatrix
    End Class

    Public Class QrEncoder
        Private ReadOnly level As ErrorCorrectionLevel

        Public Sub New(errorCorrectionLevel As ErrorCorrectionLevel)
            level = errorCorrectionLevel
        End Sub

        Public Function TryEncode(content As String, ByRef qrCode As QrCode) As Boolean
            Try
                Using generator As New QRCodeGenerator()
                    Dim data As QRCodeData = generator.CreateQrCode(content, CType([Enum].Parse(GetType(QRCodeGenerator.ECCLevel), level.ToString()), QRCodeGenerator.ECCLevel))
                    ' QRCoder's matrix carries a 4-module quiet zone on each side; the renderer adds its own.
                    Const quiet As Integer = 4
                    Dim matrix As New BitMatrix(data.ModuleMatrix.Count - 2 * quiet)
                    For y As Integer = 0 To matrix.Width - 1
                        For x As Integer = 0 To matrix.Width - 1
                            matrix(x, y) = data.ModuleMatrix(y + quiet)(x + quiet)
                        Next
                    Next
                    If qrCode Is Nothing Then qrCode = New QrCode()
                    qrCode.Matrix = matrix
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class
End Namespace

Namespace Gma.QrCodeNet.Encoding.Windows.Render
    ''' <summary>
    ''' Only Zero is declared, whereas QrCode.Net also offers quiet zones of two and four modules.
    ''' </summary>
    Public Enum QuietZoneModules
        Zero = 0
    End Enum

    Public Interface ISizeCalculation
        ''' <summary>Pixels per module for a code of this many modules a side.</summary>
        Function ModuleSize(matrixWidth As Integer) As Integer
        ReadOnly Property QuietZone As Integer
    End Interface

    ''' <summary>The image is about codeSize pixels a side, quiet zone included.</summary>
    Public Class FixedCodeSize
        Implements ISizeCalculation
        Private ReadOnly codeSize As Integer
        Private ReadOnly quietModules As Integer

        Public Sub New(codeSize As Integer, quietZoneModules As QuietZoneModules)
            Me.codeSize = codeSize
            quietModules = quietZoneModules
        End Sub

        Public Function ModuleSize(matrixWidth As Integer) As Integer Implements ISizeCalculation.ModuleSize
            Return Math.Max(1, codeSize \ (matrixWidth + 2 * quietModules))
        End Function

        Public ReadOnly Property QuietZone As Integer Implements ISizeCalculation.QuietZone
            Get
                Return quietModules
            End Get
        End Property
    End Class

    Public Class GraphicsRenderer
        Private ReadOnly size As ISizeCalculation

        Public Sub New(sizeCalculator As ISizeCalculation)
            size = sizeCalculator
        End Sub

        Public Sub WriteToStream(matrix As Gma.QrCodeNet.Encoding.BitMatrix, imageFormat As ImageFormat, stream As Stream)
            Dim m As Integer = size.ModuleSize(matrix.Width)
            Dim side As Integer = (matrix.Width + 2 * size.QuietZone) * m
            Using bmp As New Bitmap(side, side), g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                For y As Integer = 0 To matrix.Width - 1
                    For x As Integer = 0 To matrix.Width - 1
                        If matrix(x, y) Then g.FillRectangle(Brushes.Black, (x + size.QuietZone) * m, (y + size.QuietZone) * m, m, m)
                    Next
                Next
                bmp.Save(stream, imageFormat)
            End Using
        End Sub
    End Class
End Namespace
