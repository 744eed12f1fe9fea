' Stand-in for the ComponentOne PDF writer C1.C1Pdf.C1PdfDocument, which is not to be had.
' It writes a real PDF through PDFsharp, with only the members FlexPdfCreator calls; the fonts come
' from Debian's fonts-dejavu-core, served for every family asked for.
Imports System.Drawing.Imaging
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace C1.C1Pdf

    ''' <summary>Serves the DejaVu Sans TrueType files for every font family.</summary>
    Friend Class DejaVuFontResolver
        Implements IFontResolver

        ''' <summary>
        ''' Every family name and the italic flag are ignored: each request gets DejaVu Sans, bold
        ''' or regular, so text drawn through this stub never uses the font family asked for and
        ''' never slants.
        ''' </summary>
        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(If(bold, "DejaVuSans-Bold", "DejaVuSans"))
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf")
        End Function
    End Class

    Public Class C1PdfDocument
        Private ReadOnly _document As New PdfDocument
        Private _page As PdfPage
        Private _graphics As XGraphics
        Private _landscape As Boolean

        Shared Sub New()
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New DejaVuFontResolver
        End Sub

        ''' <summary>Letter-sized pages; set before drawing on a page.</summary>
        Public Property Landscape As Boolean
            Get
                Return _landscape
            End Get
            Set(ByVal value As Boolean)
                _landscape = value
                If _page IsNot Nothing AndAlso _graphics Is Nothing Then _page.Orientation = If(value, PdfSharp.PageOrientation.Landscape, PdfSharp.PageOrientation.Portrait)
            End Set
        End Property

        ''' <summary>The page in points, width and height swapped when Landscape.</summary>
        Public ReadOnly Property PageRectangle As RectangleF
            Get
                Return If(_landscape, New RectangleF(0, 0, 792, 612), New RectangleF(0, 0, 612, 792))
            End Get
        End Property

        Public Sub NewPage()
            If _graphics IsNot Nothing Then _graphics.Dispose()
            _graphics = Nothing
            _page = _document.AddPage()
            _page.Size = PdfSharp.PageSize.Letter
            _page.Orientation = If(_landscape, PdfSharp.PageOrientation.Landscape, PdfSharp.PageOrientation.Portrait)
        End Sub

        Private Function Canvas() As XGraphics
            If _page Is Nothing Then NewPage()
            If _graphics Is Nothing Then _graphics = XGraphics.FromPdfPage(_page)
            Return _graphics
        End Function

        ''' <summary>Draws the text's lines in the rectangle, aligned as the format says.</summary>
        Public Sub DrawString(ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal rect As RectangleF, ByVal format As StringFormat)
            ' Only the font's bold style and a SolidBrush's color carry over, and any other brush
            ' draws black; the text is split only at its line breaks and is neither wrapped nor
            ' clipped to the rectangle, unlike the ComponentOne writer, which wraps text inside
            ' it.
            Dim xfont As New XFont(font.Name, font.SizeInPoints, If(font.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular))
            Dim color As Color = If(TypeOf brush Is SolidBrush, DirectCast(brush, SolidBrush).Color, Color.Black)
            Dim xbrush As New XSolidBrush(XColor.FromArgb(color.ToArgb()))
            Dim lines As String() = If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ControlChars.Lf)
            Dim lineHeight As Double = xfont.GetHeight()
            Dim y As Double = rect.Y
            If format.LineAlignment = StringAlignment.Center Then y += (rect.Height - lines.Length * lineHeight) / 2
            If format.LineAlignment = StringAlignment.Far Then y += rect.Height - lines.Length * lineHeight
            For Each line As String In lines
                Dim width As Double = Canvas().MeasureString(line, xfont).Width
                Dim x As Double = rect.X
                If format.Alignment = StringAlignment.Center Then x += (rect.Width - width) / 2
                If format.Alignment = StringAlignment.Far Then x += rect.Width - width
                Canvas().DrawString(line, xfont, xbrush, x, y, XStringFormats.TopLeft)
                y += lineHeight
            Next
        End Sub

        Public Sub DrawRectangle(ByVal pen As Pen, ByVal rect As RectangleF)
            Canvas().DrawRectangle(New XPen(XColor.FromArgb(pen.Color.ToArgb()), pen.Width), rect.X, rect.Y, rect.Width, rect.Height)
        End Sub

        Public Sub DrawRectangle(ByVal pen As Pen, ByVal rect As Rectangle)
            DrawRectangle(pen, CType(rect, RectangleF))
        End Sub

        Public Sub DrawImage(ByVal image As Image, ByVal rect As RectangleF)
            Dim stream As New MemoryStream
            image.Save(stream, ImageFormat.Png)
            stream.Position = 0
            Canvas().DrawImage(XImage.FromStream(stream), rect.X, rect.Y, rect.Width, rect.Height)
        End Sub

        Public Sub Save(ByVal fileName As String)
            Canvas()
            _document.Save(fileName)
        End Sub
    End Class
End Namespace
