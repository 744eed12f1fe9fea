' Shows a finished calculation grid in a read-only copy, switches between summary and detail views
' of it, and exports or prints that copy. Erganzeigen must run first: it copies the source grid
' into fg5, sets the cell styles, and stores the values for the Jahre+1 column in the fields
' below. The combo box handler then rewrites that column and hides rows and columns for the chosen
' view. Gesform chooses which block of rows holds those values: rows 59–62 when it is 0, otherwise
' rows 75–78.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel


Public Class Ergebnisse

    ''' <summary>
    ''' i and j are loop counters shared by several methods, so they hold no value that lasts
    ''' between calls.
    ''' </summary>
    Dim i, j, z As Integer
    Dim fgZ As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim Jahre As Integer
    ''' <summary>
    ''' Value for the years after Jahre, taken as the last column's total minus the total at column
    ''' Jahre. View 0 shows it in column Jahre+1.
    ''' </summary>
    Dim BarwertRentenphase As Double
    Dim FaktorRentenphase As Double
    ''' <summary>
    ''' The *speich fields keep the source grid's values for column Jahre+1, so views 1 and 2 can
    ''' restore them after view 0 has overwritten that column.
    ''' </summary>
    Dim barwertspeich As Double
    Dim FaktorSpeich As Double
    Dim UWert As Double
    Dim kumBarwertSpeich As Double
    Dim Jahresangabe As String
    Dim Jahresangabespeich As String
    Dim Gesform As Integer

    ''' <summary>
    ''' The parameter fgZ hides the field of the same name, so every fgZ in this method means the
    ''' grid passed in.
    ''' </summary>
    Public Sub Erganzeigen(ByVal fgZ As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Planjahre As Integer, ByVal Gesfo As Integer)
        Try
            Jahre = Planjahre
            Gesform = Gesfo
            fg5.Width = fgZ.Width
            fg5.Rows.Count = fgZ.Rows.Count
            fg5.Cols.Count = fgZ.Cols.Count
            For j = 0 To fgZ.Cols.Count - 1
                fg5.Cols(j).Width = fgZ.Cols(j).Width
            Next

            ' Copies every cell, fixed row and column included, so fg5 is a separate copy that the
            ' views can change without touching the source grid.
            For i = 0 To fgZ.Rows.Count - 1
                For j = 0 To fgZ.Cols.Count - 1
                    fg5(i, j) = fgZ(i, j)
                Next
            Next
            fg5.AllowEditing = False

            Dim sFT As C1.Win.C1FlexGrid.CellStyle = fg5.Styles.Add("FormatT")
            sFT.Format = "C2"
            sFT.DataType = GetType(Decimal)

            Dim sFM As C1.Win.C1FlexGrid.CellStyle = fg5.Styles.Add("FormatM")
            sFM.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

            Dim sFX As C1.Win.C1FlexGrid.CellStyle = fg5.Styles.Add("FormatX")
            sFX.Format = "N6"
            sFX.DataType = GetType(Decimal)

            ' Formats all non-header cells as currency. The rows set after this, for factors and
            ' for the header, replace that style on their own ranges.
            Dim rR As C1.Win.C1FlexGrid.CellRange = fg5.GetCellRange(1, 1, fg5.Rows.Count - 1, fg5.Cols.Count - 1)
            rR.Style = fg5.Styles("FormatT")

            ' Factor rows need six decimals. They are row 60 for Gesform 0 and row 76 otherwise,
            ' which matches the row blocks read below.
            If Gesform = 0 Then
                Dim rRx As C1.Win.C1FlexGrid.CellRange = fg5.GetCellRange(60, 1, 60, fg5.Cols.Count - 1)
                rRx.Style = fg5.Styles("FormatX")
            Else
                Dim rRx As C1.Win.C1FlexGrid.CellRange = fg5.GetCellRange(76, 1, 76, fg5.Cols.Count - 1)
                rRx.Style = fg5.Styles("FormatX")
            End If


            Dim rRo As C1.Win.C1FlexGrid.CellRange = fg5.GetCellRange(0, 1, 0, fg5.Cols.Count - 1)
            rRo.Style = fg5.Styles("FormatM")


            If Gesform = 0 Then
                UWertAnzeige.Text = Format(fgZ.Item(62, fgZ.Cols.Count - 1), "###,##0.00 €")
                ' Example with Jahre = 10: the last column's total minus column 10's total gives
                ' the remainder. Dividing that by row 59 or 75 at column 11 gives the factor shown
                ' for that remainder.
                BarwertRentenphase = fgZ.Item(62, fgZ.Cols.Count - 1) - fgZ.Item(62, Jahre)
                FaktorRentenphase = BarwertRentenphase / fgZ.Item(59, Jahre + 1)
                barwertspeich = fgZ.Item(61, Jahre + 1)
                FaktorSpeich = fgZ.Item(60, Jahre + 1)
                UWert = fgZ.Item(62, fgZ.Cols.Count - 1)
                kumBarwertSpeich = fgZ.Item(62, Jahre + 1)
                ' Column Jahre+1 gets a header with " ff." added, which marks it as covering all
                ' later years in view 0.
                Jahresangabe = fgZ.Item(0, Jahre + 1) & " ff."
                Jahresangabespeich = fgZ.Item(0, Jahre + 1)
                ' Selecting view 0 runs comboAnsicht_SelectedIndexChanged when the index actually
                ' changes. That applies the summary layout with the values stored above.
                comboAnsicht.SelectedIndex = 0
            Else
                UWertAnzeige.Text = Format(fgZ.Item(78, fgZ.Cols.Count - 1), "###,##0.00 €")
                BarwertRentenphase = fgZ.Item(78, fgZ.Cols.Count - 1) - fgZ.Item(78, Jahre)
                FaktorRentenphase = BarwertRentenphase / fgZ.Item(75, Jahre + 1)
                barwertspeich = fgZ.Item(77, Jahre + 1)
                FaktorSpeich = fgZ.Item(76, Jahre + 1)
                UWert = fgZ.Item(78, fgZ.Cols.Count - 1)
                kumBarwertSpeich = fgZ.Item(78, Jahre + 1)
                Jahresangabe = fgZ.Item(0, Jahre + 1) & " ff."
                Jahresangabespeich = fgZ.Item(0, Jahre + 1)
                comboAnsicht.SelectedIndex = 0
            End If
            fg5.Select(0, 0, 0, 0)
        Catch
        End Try
    End Sub


    Private Sub ToolStripExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            ' Excel_Speicherort is not declared in this class, and the grid is passed as it is
            ' currently shown.
            ExcelExport1.Excel_Export(fg5, Excel_Speicherort, True)
        Catch ex As Exception
            ' Excel_Export sets the fixed row and column back only after a save.
            fg5.Rows.Fixed = 1
            fg5.Cols.Fixed = 1
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPdf.Click
        Try
            Dim vcolPage As Integer
            Dim vrow As Integer
            Dim vcol As Integer
            ' The PDF footer puts the date first. The printed footer from Druckformatierung uses
            ' the reverse order.
            Dim fuss As Object = Today & vbCr & Dateiname & vbCr & Fußtext
            Dim kopf As String = "Ertragswertverfahren (Detail) - dalbera "
            Me.Cursor = Cursors.WaitCursor
            ' Umbruch erzwingen
            Dim vpagebreak As Integer = 80
            vcolPage = fg5.Cols.Count
            ' Zeile
            For vrow = fg5.Rows.Fixed To fg5.Rows.Count - 1
                ' Marks every row whose index is a multiple of 80 (80, 160, …) with "*". It clears
                ' the mark on all other rows so marks from earlier runs do not remain.
                fg5.Rows(vrow).UserData = IIf((vrow Mod vpagebreak) = 0, "*", Nothing)
            Next

            ' Spalte
            For vcol = fg5.Cols.Fixed To fg5.Cols.Count - 1
                ' vcolPage equals the column count, so the remainder is 0 only at column 0.
                ' Because the loop starts at the first non-fixed column, no column gets a mark
                ' when at least one column is fixed.
                fg5.Cols(vcol).UserData = IIf((vcol Mod vcolPage) = 0, "*", Nothing)
            Next

            Dim pdfs As New FlexPdfCreator(fg5, 9, kopf, fuss, True)
            pdfs.Save(1)

            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Ergebnisse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the window at the top-left corner with the same size as Form1.
        Me.Location = New Point(0, 0)
        Me.Height = Form1.Height
        Me.Width = Form1.Width
    End Sub

    Private Sub comboAnsicht_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboAnsicht.SelectedIndexChanged
        Try
            ' Each view starts from the same baseline: all rows 18 high, the label column 250
            ' wide, data columns 110 wide. So hidden rows and columns from the previous view are
            ' shown again.
            For i = 0 To fg5.Rows.Count - 1
                fg5.Rows(i).Height = 18
            Next
            fg5.Cols(0).Width = 250
            For j = 1 To fg5.Cols.Count - 1
                fg5.Cols(j).Width = 110
            Next

            fg5.Width = 935

            If Gesform = 0 Then
                If comboAnsicht.SelectedIndex = 1 Then
                    ' View 1 puts back the source values for column Jahre+1 and hides the row
                    ' groups 17–26, 28–41 and 44–51. It keeps the fixed 935 width and shows every
                    ' year column.
                    fg5.Item(62, Jahre + 1) = kumBarwertSpeich
                    fg5.Item(61, Jahre + 1) = barwertspeich
                    fg5.Item(60, Jahre + 1) = FaktorSpeich
                    fg5.Item(0, Jahre + 1) = Jahresangabespeich
                    For i = 17 To 26
                        fg5.Rows(i).Height = 0
                    Next
                    For i = 28 To 41
                        fg5.Rows(i).Height = 0
                    Next
                    For i = 44 To 51
                        fg5.Rows(i).Height = 0
                    Next

                ElseIf comboAnsicht.SelectedIndex = 0 Then
                    ' 275 allows for the 250-wide label column plus space to spare. Each year
                    ' column up to Jahre+1 adds 110, so Jahre = 10 gives 275 + 11 × 110 = 1485.
                    fg5.Width = 275 + ((Jahre + 1) * 110)
                    fg5.Item(62, Jahre + 1) = UWert
                    fg5.Item(61, Jahre + 1) = BarwertRentenphase
                    fg5.Item(60, Jahre + 1) = FaktorRentenphase
                    fg5.Item(0, Jahre + 1) = Jahresangabe
                    For i = 17 To 26
                        fg5.Rows(i).Height = 0
                    Next
                    For i = 28 To 41
                        fg5.Rows(i).Height = 0
                    Next
                    For i = 44 To 51
                        fg5.Rows(i).Height = 0
                    Next
                    ' Columns after the summary column are hidden by setting their width to 0.
                    ' They keep their contents, which the other views show again.
                    For j = Jahre + 2 To fg5.Cols.Count - 1
                        fg5.Cols(j).Width = 0
                    Next

                ElseIf comboAnsicht.SelectedIndex = 2 Then
                    ' View 2 puts back the source values and shows every row and column. The
                    ' baseline reset here repeats the one at the top of the method.
                    fg5.Item(62, Jahre + 1) = kumBarwertSpeich
                    fg5.Item(61, Jahre + 1) = barwertspeich
                    fg5.Item(60, Jahre + 1) = FaktorSpeich
                    fg5.Item(0, Jahre + 1) = Jahresangabespeich
                    For i = 0 To fg5.Rows.Count - 1
                        fg5.Rows(i).Height = 18
                    Next
                    fg5.Cols(0).Width = 250
                    For j = 1 To fg5.Cols.Count - 1
                        fg5.Cols(j).Width = 110
                    Next

                End If
            Else
                If comboAnsicht.SelectedIndex = 1 Then
                    fg5.Item(78, Jahre + 1) = kumBarwertSpeich
                    fg5.Item(77, Jahre + 1) = barwertspeich
                    fg5.Item(76, Jahre + 1) = FaktorSpeich
                    fg5.Item(0, Jahre + 1) = Jahresangabespeich
                    For i = 17 To 26
                        fg5.Rows(i).Height = 0
                    Next
                    ' For Gesform other than 0, the second hidden group reaches row 68, so
                    ' everything from 28 to 68 is hidden as one block.
                    For i = 28 To 68
                        fg5.Rows(i).Height = 0
                    Next
                ElseIf comboAnsicht.SelectedIndex = 0 Then
                    fg5.Width = 275 + ((Jahre + 1) * 110)
                    fg5.Item(78, Jahre + 1) = UWert
                    fg5.Item(77, Jahre + 1) = BarwertRentenphase
                    fg5.Item(76, Jahre + 1) = FaktorRentenphase
                    fg5.Item(0, Jahre + 1) = Jahresangabe
                    For i = 17 To 26
                        fg5.Rows(i).Height = 0
                    Next
                    For i = 28 To 68
                        fg5.Rows(i).Height = 0
                    Next
                    For j = Jahre + 2 To fg5.Cols.Count - 1
                        fg5.Cols(j).Width = 0
                    Next
                ElseIf comboAnsicht.SelectedIndex = 2 Then
                    fg5.Item(78, Jahre + 1) = kumBarwertSpeich
                    fg5.Item(77, Jahre + 1) = barwertspeich
                    fg5.Item(76, Jahre + 1) = FaktorSpeich
                    fg5.Item(0, Jahre + 1) = Jahresangabespeich
                    For i = 0 To fg5.Rows.Count - 1
                        fg5.Rows(i).Height = 18
                    Next
                    fg5.Cols(0).Width = 250
                    For j = 1 To fg5.Cols.Count - 1
                        fg5.Cols(j).Width = 110
                    Next
                    ' For Gesform other than 0, the full view still hides rows 35–48.
                    For i = 35 To 48
                        fg5.Rows(i).Height = 0
                    Next
                End If

            End If

        Catch
        End Try
    End Sub

    Private Sub ToolStripDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDrucken.Click
        ' Druckformatierung must run first because drucken reads the docname and Fußzeile values
        ' it sets.
        Druckformatierung()
        drucken()
    End Sub

    Private Sub ButtonSchließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSchließen.Click
        Me.Close()
    End Sub

    Private Sub drucken()
        Try
            ' Changes to the preview dialog and page settings made here act on the grid's own
            ' print objects, which PrintGrid uses below.
            Dim pd As Printing.PrintDocument = fg5.PrintParameters.PrintDocument
            Dim ppv As Form = fg5.PrintParameters.PrintPreviewDialog
            ppv.Text = "Ertragswertverfahren (Detailliert) - dalbera"
            ppv.StartPosition = FormStartPosition.Manual
            ppv.WindowState = FormWindowState.Maximized
            fg5.Select(0, 0, 0, 0)
            fg5.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With pd.DefaultPageSettings
                ' PrintDocument margins are in hundredths of an inch, so these are 0.5 in on the
                ' left and 1.8 in at the bottom. The page stays portrait.
                .Margins.Left = 50 ' Links
                .Margins.Bottom = 180 ' Unten
                .Landscape = False
            End With
            Kopfzeile = docname
            ' Kopfzeile is used both as the document name and as the header text, and the preview
            ' dialog opens before printing.
            fg5.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Druckformatierung()
        Try
            docname = "Ertragswertverfahren (Detailliert) - dalbera"
            ' Each footer line is joined with a line feed. The date uses the short date format of
            ' the current culture.
            Fußzeile = Fußtext & vbLf & Dateiname & vbLf & Format(Date.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


End Class
