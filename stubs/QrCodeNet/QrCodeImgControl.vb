' Stand-in for QrCode.Net's Gma.QrCodeNet.Encoding library (not served by NuGet): only the members that
' FenvoVia's designers use. The QR encoding is handed to QRCoder; this file only draws its modules.
Imports System.Drawing
Imports System.Windows.Forms
Imports QRCoder

Namespace Gma.QrCodeNet.Encoding
    Public Enum ErrorCorrectionLevel
        L
        M
        Q
        H
    End Enum
End Namespace

Namespace Gma.QrCodeNet.Encoding.Windows.Render
    ''' <summary>Width of the white border around the code, in modules.</summary>
    Public Enum QuietZoneModules
        Zero = 0
        Two = 2
        Four = 4
    End Enum
End Namespace

Namespace Gma.QrCodeNet.Encoding.Windows.Forms
    ''' <summary>A PictureBox whose Text is drawn as a QR code.</summary>
    Public Class QrCodeImgControl
        Inherits PictureBox

        Private _errorCorrectLevel As ErrorCorrectionLevel = ErrorCorrectionLevel.M
        Private _quietZoneModule As Render.QuietZoneModules = Render.QuietZoneModules.Two

        Public Property ErrorCorrectLevel As ErrorCorrectionLevel
            Get
                Return _errorCorrectLevel
            End Get
            Set(value As ErrorCorrectionLevel)
                _errorCorrectLevel = value
                Redraw()
            End Set
        End Property

        Public Property QuietZoneModule As Render.QuietZoneModules
            Get
                Return _quietZoneModule
            End Get
            Set(value As Render.QuietZoneModules)
                _quietZoneModule = value
                Redraw()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Redraw()
            End Set
        End Property

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            Redraw()
        End Sub

        Private Sub Redraw()
            If String.IsNullOrEmpty(Text) Then Return
            Dim level = CType([Enum].Parse(GetType(QRCodeGenerator.ECCLevel), _errorCorrectLevel.ToString()), QRCodeGenerator.ECCLevel)
            Dim matrix = New QRCodeGenerator().CreateQrCode(Text, level).ModuleMatrix
            ' QRCoder's matrix carries a quiet zone of four modules; keep as many as asked for.
            Dim skip As Integer = 4 - CInt(_quietZoneModule)
            Dim modules As Integer = matrix.Count - 2 * skip
            Dim pixels As Integer = Math.Max(1, Math.Min(Width, Height) \ modules)
            Dim bmp As New Bitmap(modules * pixels, modules * pixels)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                For y = 0 To modules - 1
                    For x = 0 To modules - 1
                        If matrix(y + skip)(x + skip) Then g.FillRectangle(Brushes.Black, x * pixels, y * pixels, pixels, pixels)
                    Next
                Next
            End Using
            Image = bmp
        End Sub
    End Class
End Namespace
