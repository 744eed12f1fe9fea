Imports C1.C1Pdf
Imports C1.C1Pdf.Document
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports C1.C1Excel
''' <summary>
''' Renders a FlexGrid as bitmaps, one per column chunk, and writes them to a PDF with a header and
''' footer on every page.
''' </summary>
Public Class FlexPdfCreator
    Dim Speicherdialog As SaveFileDialog = New SaveFileDialog
    Private dateiname As String = ""
    Dim Headline As String
    Dim Fuß_Zeile As String
    Private breit As Boolean

    ''' <summary>
    ''' Chunks end at column indices divisible by Spalten or at the last column; e.g. Fixed 1,
    ''' Spalten 5, 12 columns gives 1–5, 6–10 and 11.
    ''' </summary>
    Public Sub New(ByVal flex As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Spalten As Integer, ByVal Überschrift As String, ByVal Fuß_text As String, ByVal Breitformat As Boolean)
        Headline = Überschrift
        Fuß_Zeile = Fuß_text
        breit = Breitformat
        Dim cfrom As Integer, crange As Integer

        ' Load _images as list of bitmap images (snapshot of each page)
        cfrom = flex.Cols.Fixed
        crange = flex.Cols.Fixed

        Dim w As Integer = 0 'breite der spalten
        For i As Integer = flex.Cols.Fixed To flex.Cols.Count - 1 'alle Spalten durchgegehen
            w += flex.Cols(i).Width
            ' A chunk whose columns total zero width adds no page.
            If w > 0 And (i = flex.Cols.Count - 1 Or Fix(i / Spalten) = i / Spalten) Then
                crange = i
                ' Every image starts at row 1, so row 0 is left out.
                _images.Add(flex.CreateImage(1, cfrom, flex.Rows.Count - 1, crange))
                cfrom = crange + 1
                w = 0
            End If
        Next i
    End Sub
    ''' <summary>
    ''' saves the images to a pdf file
    ''' </summary>
    ''' <param name="art">0 for portrait, otherwise landscape</param>
    Public Sub Save(ByVal art As Integer)

        Dim i As Integer
        Dim pdf As C1PdfDocument
        Dim nochmal As Boolean
        Dim nummer As Integer = 0

        Try
            pdf = New C1PdfDocument
            ' draw pages
            If art = 0 Then
                ' Orientation is set before any page is drawn, since DrawPageImage reads
                ' PageRectangle for margins and zoom.
                pdf.Landscape = False
            Else
                pdf.Landscape = True
            End If

            For i = 0 To _images.Count - 1
                DrawPageImage(pdf, i)

            Next i
Hier:

            ' Repeats while saving fails on a file already there (open elsewhere). Each such
            ' failure appends "_n" to Pdf_Speicherort, so names grow as base_1, base_1_2, and the
            ' module value keeps the longer name. Any other failure, and one to open the file,
            ' goes to the message below.
            Try
                nochmal = False
                pdf.Save(Pdf_Speicherort & ".pdf")
            Catch When IO.File.Exists(Pdf_Speicherort & ".pdf")
                nochmal = True
                nummer = nummer + 1
                Pdf_Speicherort = Pdf_Speicherort & "_" & nummer
            End Try
            If nochmal = True Then GoTo Hier
            MitStandardprogrammÖffnen(Pdf_Speicherort & ".pdf")

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private _zoom As Single = 1.0F
    Private _images As ArrayList = New ArrayList
    ''' <summary>
    ''' draws an image to the specified page of the PDF file
    ''' </summary>
    ''' <param name="pdf"></param>
    ''' <param name="index"></param>
    Private Sub DrawPageImage(ByVal pdf As C1PdfDocument, ByVal index As Integer)
        Dim newPageRect As RectangleF = pdf.PageRectangle
        ' A 72-point margin on each side, so width and height each lose 144 points.
        newPageRect.Inflate(-72, -72)

        ' on the first page compute the zoom so that the largest image fits the page
        If index = 0 Then
            Dim imgSize As SizeF
            For Each bild As Image In _images
                imgSize.Height = Math.Max(imgSize.Height, bild.Height)
                imgSize.Width = Math.Max(imgSize.Width, bild.Width)
            Next
            Dim newPageSize As SizeF = newPageRect.Size
            _zoom = 1.0F
            Dim scaleX As Single = newPageSize.Width / imgSize.Width
            Dim scaleY As Single = newPageSize.Height / imgSize.Height
            ' Only shrinks, never enlarges; e.g. printable width 468 and widest image 936 give
            ' 0.5, and taking the smaller scale keeps the aspect ratio.
            If scaleX < 1 OrElse scaleY < 1 Then
                _zoom = Math.Min(scaleX, scaleY)
            End If
        End If

        Dim schrift As Font = New Font("Arial", 10)
        Dim Schrift2 As Font = New Font("Arial", 8)
        Dim HeadlineRect As New RectangleF(72, 10, 500, 50)


        Dim FooterRect As Rectangle = New Rectangle(72, 550, 500, 50)
        ' The footer position follows the Breitformat flag from the constructor, not the
        ' orientation passed to Save.
        If Not (breit) Then
            FooterRect.X = 72
            FooterRect.Y = 730
            FooterRect.Width = 500
            FooterRect.Height = 50
        End If
        Dim fmt As New StringFormat()
        ' left aligned, vertically centered
        fmt.Alignment = StringAlignment.Near
        fmt.LineAlignment = StringAlignment.Center
        pdf.DrawString(Headline, schrift, Brushes.Black, HeadlineRect, fmt)
        pdf.DrawString(Fuß_Zeile, Schrift2, Brushes.Black, FooterRect, fmt)

        If Headline = "" Then
            ' White frame when there is no headline, black frame otherwise.
            pdf.DrawRectangle(Pens.White, HeadlineRect)
        Else
            pdf.DrawRectangle(Pens.Black, HeadlineRect)
        End If

        pdf.DrawRectangle(Pens.White, FooterRect)

        Dim retRect As RectangleF = newPageRect
        Dim img As Image = _images(index)
        ' Placed at the top-left margin corner, scaled by the zoom shared by all pages.
        retRect.Width = img.Width * _zoom
        retRect.Height = img.Height * _zoom

        'Jedes neue Blatt wird abgezogen
        If (index > 0) Then
            ' A new document already has its first page; each later image gets its own page, with
            ' header and footer drawn again.
            pdf.NewPage()

            pdf.DrawString(Headline, schrift, Brushes.Black, HeadlineRect, fmt)
            pdf.DrawString(Fuß_Zeile, Schrift2, Brushes.Black, FooterRect, fmt)

            If Headline = "" Then
                pdf.DrawRectangle(Pens.White, HeadlineRect)
            Else
                pdf.DrawRectangle(Pens.Black, HeadlineRect)
            End If
            pdf.DrawRectangle(Pens.White, FooterRect)
        End If
        ' render the image using the pdf document
        pdf.DrawImage(img, retRect)
        schrift.Dispose()
        Schrift2.Dispose()
    End Sub
End Class
