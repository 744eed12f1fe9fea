Imports C1.Win.C1Preview ' Einbinden der Bibliothek C1.Win.C1Preview, um die Druckvorschau zu realisieren
Imports C1.C1Preview
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.Control
Imports System.Windows.Forms

Public Class Druckvorschau

    Dim i, j As Integer


    Public Sub anzeigen(ByVal fg As C1FlexGrid, ByVal Planungsjahre As Integer)


        Vorschau.PreviewPane.ZoomFactor = 1

        ' This local doc hides the designer's doc field, so the preview shows this new document.
        Dim doc As New C1.C1Preview.C1PrintDocument()

        Dim commentText As C1.C1Preview.RenderText

        Dim tb = New C1.C1Preview.RenderTable

        doc.Clear()

        'querformat default:
        doc.PageLayout.PageSettings.Landscape = True

        ' Kopfzeile
        Dim header As New C1.C1Preview.RenderText()

        header.Style.Font = New System.Drawing.Font("Tahoma", 12, FontStyle.Bold)

        header.Text = "Ertragswertverfahren (detailliert) - syvibex-soft.com" & Chr(13) & " "

        'Fußzeile
        commentText = New C1.C1Preview.RenderText()

        commentText.Text = "© syvibex-soft.com" & Chr(13) & "gedruckt am: " & Date.Today & Chr(13) & "Seite [pageNo] / [PageCount]"

        ' header,footer etc. in Dokument einbinden
        doc.PageLayout.PageHeader = header
        doc.PageLayout.PageFooter = commentText

        ' Rahmen um die Datentabelle
        tb.Style.GridLines.All = LineDef.Default


        ' Zeilenheader zentriert alle anderen rechtsbündig formatieren
        tb.RowGroups(0, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        tb.RowGroups(1, fg.Rows.Count - 1).Style.TextAlignHorz = AlignHorzEnum.Far

        ' Spalte 0 linksbündig formatieren (Posten-Angaben)
        tb.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Near

        ' Spalten kleiner formatieren
        tb.ColGroups(0, fg.Cols.Count).Style.Font = New System.Drawing.Font("Tahoma", 8)


        ' jeweilige Spaltenbreite der Datenspalten festlegen
        tb.Width = 2.4 + Planungsjahre * 1.1
        ' The table width is the sum of the column widths; for 10 years it is 2.4 + 10 × 1.1 =
        ' 13.4.
        tb.Cols(0).Width = 2.4

        'jeweilige Spaltenbreite der Jahres-Spalten festlegen
        For i = 1 To Planungsjahre
            ' Grid columns beyond Planungsjahre get no explicit width.
            tb.Cols(i).Width = 1.1
        Next

        ' Tabelle füllen
        For i = 0 To fg.Rows.Count - 1
            ' Rows with zero height are skipped but keep their index, so they remain as empty
            ' table rows. A row of default height reports -1.
            If fg.Rows(i).Height <> 0 Then
                For j = 0 To fg.Cols.Count - 1
                    ' The header row and the first column are copied as text. Other cells get
                    ' group separators and two decimals in the current culture.
                    If i <> 0 And j > 0 Then
                        tb.Cells(i, j).Text = Format(fg.Item(i, j), "###,##0.00")
                    Else
                        tb.Cells(i, j).Text = fg.Item(i, j)
                    End If
                Next
            End If
        Next


        ' Tabelle einfügen
        doc.Body.Children.Add(tb)


        ' Each call replaces the shown document, so only the latest grid is previewed.
        Vorschau.Document = doc


    End Sub

    Private Sub Druckvorschau_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New System.Drawing.Point(0, 0)
    End Sub
End Class
