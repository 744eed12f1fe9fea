Imports ErtragswertverfahrenDetail
Imports C1.Win.C1FlexGrid
Imports NPOI.HSSF.UserModel

''' <summary>One test for each job of the program, run through Form1 as the program joins it.</summary>
Public Class JobTests

    ''' <summary>
    ''' One plan year, a limited life of two years and sales of 100.000 in both columns. Worked
    ''' out by hand under the trial's Hebesatz 200 and Ertragsteuersatz 20:
    ''' Gewerbesteuer (100.000 - 24.500) x 3,5 % x 200 % = 5.285; Messbetrag 2.642,50;
    ''' Einkommensteuer 20 % of 100.000 = 20.000, less min(3,8 x 2.642,50; 5.285) = 14.715;
    ''' Kapitalisierungsgroesse 100.000 - 5.285 - 14.715 = 80.000 in each year;
    ''' KapZinsP (10 + 2) x 0,65 = 7,8 %, KapZinsR 7,8 - 2 = 5,8 %;
    ''' 80.000 / 1,078 = 74.211,50 and 80.000 / 1,058² = 80.000 / 1,119364 = 71.469,16, together 145.680,66.
    ''' </summary>
    Private Shared Sub Beispiel(ByVal f As Form1)
        ' Index 0 gives one plan year and combo3 index 1 gives the limited life. That choice is
        ' what enables the Jahre box, as the Grunddaten test checks, so it is set before Jahre.
        f.combo2.SelectedIndex = 0
        f.combo3.SelectedIndex = 1
        f.Jahre.Text = "2"
        ' Row 1 of fg2 is the sales row. Column 1 is the single plan year and column 2 the
        ' continuation column, so both years of the two-year life earn 100.000.
        f.fg2(1, 1) = 100000
        f.fg2(1, 2) = 100000
    End Sub

    ''' <summary>
    ''' Runs the example through Berechnen, clicks the export button in Ergebnisse and returns what
    ''' the desktop's opener was handed; the exported file is deleted first.
    ''' </summary>
    Private Shared Function Exportieren(ByVal datei As String, ByVal knopf As Func(Of Ergebnisse, ToolStripButton)) As String
        ' The recorder goes on PATH before Form1 is built. The old export is deleted so the file
        ' read afterwards can only come from this run.
        Dim log As String = OeffnerAufzeichnen()
        File.Delete(datei)
        Dim f As Form1 = Form1Zeigen()
        Try
            Beispiel(f)
            ' BerechnenLassen confirms the trial message and then hands the modal Ergebnisse
            ' window to this step. The export runs while that window is open, and closing it lets
            ' Berechnen return.
            BerechnenLassen(f, Sub(e)
                                   knopf(e).PerformClick()
                                   e.Close()
                               End Sub)
        Finally
            ' Disposed in Finally so that a failed step does not leave Form1 open for the next
            ' test.
            f.Dispose()
        End Try
        ' Geoeffnet waits up to ten seconds for the opener's log and returns "" if nothing was
        ' logged, so a missing launch fails the caller's path comparison.
        Return Geoeffnet(log)
    End Function

    <Fact>
    Sub Start_zeigt_Form1_mit_Registern_Vorgaben_und_Testversion()
        Dim f As Form1 = Form1Zeigen()
        Try
            ' The expected texts below assume the de-DE culture that Form1Zeigen sets before the
            ' form is built.
            Assert.Equal("Ertragswertverfahren (detailliert) - syvibex-soft", f.Text)
            Dim register As New List(Of String)
            For Each seite As TabPage In f.TabC.TabPages
                register.Add(seite.Text)
            Next
            Assert.Equal(New String() {"Grunddaten", "Steuersätze", "Steuern", "Kapitalisierungszins", "Planungsdaten"}, register)
            Assert.Equal("2014", f.Kaufjahr.Text)
            Assert.Equal("Kapitalgesellschaft", f.Combo1.Text)
            Assert.Equal("7,80", f.KapZinsP.Text)
            ' The grids are compared with Decimal literals. Assert.Equal on Object uses
            ' Decimal.Equals, which is false for an Integer or Double 400, so the defaults must be
            ' stored as Decimal.
            Assert.Equal(26.375D, f.fg1(2, 1))
            Assert.Equal(400D, f.fg1(6, 2))
            Assert.Equal(100D, f.fg3(12, 1))
            Assert.Equal(0D, f.fg2(1, 1))
            ' With purchase year 2014 and the default one plan year, column 2 is the last shown
            ' column. Its caption gets a leading space and the suffix ff.
            Assert.Equal(" 2015 ff.", f.fg2.Cols(2).Caption)
            ' In the test environment no full-version entry is found, so the status bar shows the
            ' trial label; the last test checks this directly.
            Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Neu_setzt_alle_Eingaben_auf_die_Vorgaben_zurueck()
        Dim f As Form1 = Form1Zeigen()
        Try
            f.Kaufjahr.Text = "2020"
            f.Combo1.SelectedIndex = 2
            f.combo4.SelectedIndex = 3
            f.Zi1.Text = "5"
            f.fg1(6, 1) = 300
            f.fg2(3, 2) = 77
            f.fg3(2, 1) = 5
            ' Neu has to undo every kind of input changed above: a text box, two combos, a rate
            ' box and one cell in each of the three grids.
            f.ToolStripButtonNeu.PerformClick()
            Assert.Equal("2014", f.Kaufjahr.Text)
            Assert.Equal(0, f.Combo1.SelectedIndex)
            Assert.Equal(0, f.combo4.SelectedIndex)
            Assert.Equal("10,00", f.Zi1.Text)
            Assert.Equal(400D, f.fg1(6, 1))
            Assert.Equal(0D, f.fg2(3, 2))
            Assert.Equal(0D, f.fg3(2, 1))
            ' This is the bare title with no file path appended, which Speichern unter would add.
            Assert.Equal("Ertragswertverfahren (detailliert) - syvibex-soft", f.Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Grunddaten_steuern_Jahre_Spalten_Zeilen_und_Rentenphase()
        Dim f As Form1 = Form1Zeigen()
        Try
            ' UWert gets a value first so that the next assert proves that changing Kaufjahr
            ' clears the result to "--".
            f.UWert.Text = "1,00 €"
            ' Eingeben leaves Kaufjahr for Combo1, so the year is taken when the box loses focus.
            ' The fg1 and fg3 captions then follow it: 2016 in column 1 and 2017 ff. in column 2.
            Eingeben(f.Kaufjahr, "2016", f.Combo1)
            Assert.Equal("--", f.UWert.Text)
            Assert.Equal("2016", f.fg1.Cols(1).Caption)
            Assert.Equal(" 2017 ff.", f.fg3.Cols(2).Caption)

            ' Three plan years: columns 1 to 4 shown, 4 * 110 + 225 wide, the fourth "ff.".
            f.combo2.SelectedIndex = 2
            Assert.Equal(110, f.fg2.Cols(4).Width)
            ' Columns beyond the last shown year are hidden with width 0 rather than removed.
            Assert.Equal(0, f.fg2.Cols(5).Width)
            Assert.Equal(665, f.fg2.Width)
            Assert.Equal(" 2019 ff.", f.fg2.Cols(4).Caption)

            ' Only the limited-life choice enables Jahre; index 0 disables it.
            f.combo3.SelectedIndex = 1
            Assert.True(f.Jahre.Enabled)
            f.combo3.SelectedIndex = 0
            Assert.False(f.Jahre.Enabled)

            ' Combo1 index 1 hides fg1 row 2 with height 0, shows row 3 at height 20 and relabels
            ' fg3 row 8.
            f.Combo1.SelectedIndex = 1
            Assert.Equal(0, f.fg1.Rows(2).Height)
            Assert.Equal(20, f.fg1.Rows(3).Height)
            Assert.Equal("Veränderungen Kapitalkonten", f.fg3(8, 0))

            ' Column 3 is the last plan year of the three. combo4 index 1 then copies it into the
            ' continuation column 4 of both fg2 and fg3.
            f.fg2(1, 3) = 500
            f.fg3(2, 3) = 40
            f.combo4.SelectedIndex = 1
            Assert.Equal(500D, f.fg2(1, 4))
            Assert.Equal(40D, f.fg3(2, 4))

            ' Enter in Kaufjahr must move focus on to Combo1. The waits let the focus change and
            ' the key be processed before ActiveControl is read.
            f.Kaufjahr.Focus()
            Warten(50)
            Taste(f, Keys.Enter)
            Warten(50)
            Assert.Same(f.Combo1, f.ActiveControl)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Tabelleneingabe_filtert_Zeichen_und_rechnet_die_abgeleitete_Spalte()
        Dim f As Form1 = Form1Zeigen()
        Try
            ' The Planungsdaten tab (index 4) is selected so that fg2 is shown and can take focus.
            f.TabC.SelectedIndex = 4
            f.fg2.Focus()
            f.fg2.Select(1, 1, 1, 1)
            ' The expected 12,34 means these characters are dropped: the leading comma, the
            ' letter, the third comma and the trailing minus. Only the comma after 12 becomes the
            ' decimal mark.
            Tippen(f.fg2, ",12a,3,4-")
            ' Enter commits the edit and moves right, which is why Col becomes 2.
            Taste(f.fg2, Keys.Enter)
            Assert.Equal(12.34D, f.fg2(1, 1))
            Assert.Equal(2, f.fg2.Col)

            f.fg2.Select(2, 1, 2, 1)
            Tippen(f.fg2, "-5-")
            Taste(f.fg2, Keys.Enter)
            ' In "-5-" only the leading minus is kept, giving -5.
            Assert.Equal(-5D, f.fg2(2, 1))

            f.fg2.Select(3, 1, 3, 1)
            ' Delete is pressed once on a cell with no set value and once after 9 is stored. The
            ' cell ends as Decimal 0, not Nothing.
            Taste(f.fg2, Keys.Delete)
            f.fg2(3, 1) = 9
            Taste(f.fg2, Keys.Delete)
            Assert.Equal(0D, f.fg2(3, 1))

            ' With the last year carried on, column 2 is derived: it refuses input and follows
            ' column 1 when a cell is left.
            f.combo4.SelectedIndex = 1
            f.fg2.Select(1, 2, 1, 2)
            Tippen(f.fg2, "9")
            ' The refusal appears in the TTs label, not as a message box.
            Assert.StartsWith("Die Zellen werden berechnet.", f.TTs.Text)
            f.fg2.Select(1, 1, 1, 1)
            Tippen(f.fg2, "700")
            Taste(f.fg2, Keys.Enter)
            ' Once Enter leaves cell (1, 1), the derived column 2 repeats the new 700.
            Assert.Equal(700D, f.fg2(1, 2))

            f.fg1.Select(1, 1, 1, 1)
            Tippen(f.fg1, "5")
            Taste(f.fg1, Keys.Enter)
            ' fg1 does not take the typed 5, and cell (1, 1) stays Nothing. fg2 cells, by
            ' contrast, start at 0.
            Assert.Null(f.fg1(1, 1))

            ' Three plan years: the third year's column stores and shows currency as the first.
            f.combo2.SelectedIndex = 2
            f.fg2.Select(1, 3, 1, 3)
            Tippen(f.fg2, "700000")
            Taste(f.fg2, Keys.Enter)
            Assert.Equal(700000D, f.fg2(1, 3))
            ' With AsDisplayed, SaveGrid writes the formatted text. The second line (grid row 1)
            ' therefore holds the euro value with a thousands dot and a decimal comma, quoted
            ' because of its comma.
            Dim datei As String = Path.GetTempFileName()
            f.fg2.SaveGrid(datei, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
            Assert.Contains(",""700.000,00 €"",", File.ReadAllLines(datei)(1))
            File.Delete(datei)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Kapitalisierungszins_folgt_den_Zinssaetzen()
        Dim f As Form1 = Form1Zeigen()
        Try
            ' (4 + 2) x (1 - 35 / 100) = 3,90 and (10 + 2) x 0,65 - 3 = 4,80
            Eingeben(f.Zi1, "4", f.Zi2)
            ' ZiR4 is entered after Zi1, and both read-only results are checked together once
            ' focus has left each box.
            Eingeben(f.ZiR4, "3", f.Zi2)
            Assert.Equal("3,90", f.KapZinsP.Text)
            Assert.Equal("4,80", f.KapZinsR.Text)
            ' 120 is reset to 0: (0 + 2) x 0,65 = 1,30
            Eingeben(f.Zi1, "120", f.Zi2)
            Assert.Equal("0", f.Zi1.Text)
            Assert.Equal("1,30", f.KapZinsP.Text)
            ' Text that is no number is reported, and the program goes on.
            Eingeben(f.Zi1, "abc", f.Zi2)
            ' fehlertext is the shared text the program writes to TTs when a conversion fails. The
            ' Visible check shows the form survived the bad input.
            Assert.Equal(fehlertext, f.TTs.Text)
            Assert.True(f.Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Berechnen_prueft_die_Eingaben_und_zeigt_den_Unternehmenswert()
        Dim f As Form1 = Form1Zeigen()
        Try
            ' 2007 is below the first allowed sale year 2008, so Berechnen must refuse.
            f.Kaufjahr.Text = "2007"
            f.TabC.SelectedIndex = 3
            ' This Antworten has no steps, so any modal window would fail the test at Dispose. The
            ' refusal must show only in TTs, with a switch back to tab 0.
            Using New Antworten()
                f.Berechnen.PerformClick()
                Warten(100)
            End Using
            Assert.Equal("Das Programm berechnet Unternehmenswerte für Verkäufe ab 2008", f.TTs.Text)
            Assert.Equal(0, f.TabC.SelectedIndex)

            ' Kaufjahr goes back to 2014 before the example runs; otherwise the year check above
            ' would refuse again.
            f.Kaufjahr.Text = "2014"
            Beispiel(f)
            Dim angezeigt As String = ""
            Dim meldung As String = BerechnenLassen(f, Sub(e)
                                                           angezeigt = e.UWertAnzeige.Text
                                                           e.Close()
                                                       End Sub)
            ' The trial overwrites inputs. The next two asserts show Combo1 forced to index 1 and
            ' fg1(3, 1) to 20, the rate that the worked example uses.
            Assert.Contains("In der Testversion werden einige Eingabefelder überschrieben", meldung)
            Assert.Equal(1, f.Combo1.SelectedIndex)
            Assert.Equal(20D, f.fg1(3, 1))
            ' The hand-worked 145.680,66 appears in the Ergebnisse window and again in Form1's
            ' UWert after that window closes.
            Assert.Equal("145.680,66 €", f.UWert.Text)
            Assert.Equal("145.680,66 €", angezeigt)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Ergebnisse_zeigen_Kompakt_Alle_Jahre_und_Rechenweg()
        Dim f As Form1 = Form1Zeigen()
        Try
            Beispiel(f)
            ' The values are only collected inside the step and checked after BerechnenLassen
            ' returns. Antworten catches exceptions thrown inside a step and closes the window, so
            ' a failed assert there would only surface as a message at Dispose.
            Dim kompakt, alle, rechenweg As Object()
            Dim offen As Boolean = True
            BerechnenLassen(f, Sub(erg)
                                   ' Compact: the second column sums the continuation phase,
                                   ' 145.680,66 - 74.211,50 = 71.469,16.
                                   kompakt = {erg.fg5(0, 2), erg.fg5(77, 2), erg.fg5.Rows(30).Height}
                                   ' In the all-years view, row 78 column 1 holds the first year's
                                   ' present value: 80.000 / 1,078 = 74.211,50.
                                   erg.comboAnsicht.SelectedIndex = 1
                                   alle = {erg.fg5(0, 2), erg.fg5(78, 1), erg.fg5.Rows(30).Height}
                                   erg.comboAnsicht.SelectedIndex = 2
                                   ' In the Rechenweg view row 30 has height 18 and row 40 is
                                   ' hidden. In the other two views row 30 is hidden.
                                   rechenweg = {erg.fg5.Rows(30).Height, erg.fg5.Rows(40).Height, erg.UWertAnzeige.Text}
                                   erg.ButtonSchließen.PerformClick()
                                   ' Visible is read right after the click, so ButtonSchließen
                                   ' must close the window itself.
                                   offen = erg.Visible
                               End Sub)
            ' Rounding to two places lets the stored value match the hand-worked cents.
            Assert.Equal(New Object() {"2015 ff.", 71469.16D, 0}, New Object() {kompakt(0), Math.Round(CDec(kompakt(1)), 2), kompakt(2)})
            Assert.Equal(New Object() {"2015", 74211.5D, 0}, New Object() {CStr(alle(0)), Math.Round(CDec(alle(1)), 2), alle(2)})
            Assert.Equal(New Object() {18, 0, "145.680,66 €"}, rechenweg)
            Assert.False(offen)

            ' Unlimited life with the continuation column left at 0: its factor is 0 / 0, which the
            ' cell does not take; the compact view still hides rows 17 to 26 and the columns after
            ' Jahre + 1 = 2.
            f.combo3.SelectedIndex = 0
            f.fg2(1, 2) = 0
            Dim groessen As New List(Of Integer)
            BerechnenLassen(f, Sub(erg)
                                   ' Rows 17 to 26 and the columns after 2 are collected first and
                                   ' column 2's width last, so Last and Take below can separate
                                   ' the two checks.
                                   For i As Integer = 17 To 26
                                       groessen.Add(erg.fg5.Rows(i).Height)
                                   Next
                                   For j As Integer = 3 To erg.fg5.Cols.Count - 1
                                       groessen.Add(erg.fg5.Cols(j).Width)
                                   Next
                                   groessen.Add(erg.fg5.Cols(2).Width)
                                   erg.Close()
                               End Sub)
            Assert.Equal(110, groessen.Last())
            Assert.All(groessen.Take(groessen.Count - 1), Sub(g) Assert.Equal(0, g))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Drucken_zeigt_die_Druckvorschau_der_Ergebnistabelle()
        Dim f As Form1 = Form1Zeigen()
        Try
            Beispiel(f)
            Dim seiten As Integer = 0
            Dim titel As String = ""
            BerechnenLassen(f, Sub(erg)
                                   ' BeginInvoke runs the clicks after this step has returned to
                                   ' Antworten. The preview then opens as a separate modal window
                                   ' for the next step, and Schließen runs once the preview has
                                   ' closed.
                                   erg.BeginInvoke(New MethodInvoker(Sub()
                                                                       erg.ToolStripDrucken.PerformClick()
                                                                       erg.ButtonSchließen.PerformClick()
                                                                   End Sub))
                               End Sub,
                               Sub(vorschau)
                                   titel = vorschau.Text
                                   ' Printing through a PreviewPrintController renders the pages
                                   ' in memory, so they can be counted without a printer.
                                   Dim dokument As Printing.PrintDocument = DirectCast(vorschau, PrintPreviewDialog).Document
                                   Dim vorschauSeiten As New Printing.PreviewPrintController
                                   dokument.PrintController = vorschauSeiten
                                   dokument.Print()
                                   seiten = vorschauSeiten.GetPreviewPageInfo().Length
                                   vorschau.Close()
                               End Sub)
            ' The preview's title differs from Form1's title in capitalisation and suffix.
            Assert.Equal("Ertragswertverfahren (Detailliert) - dalbera", titel)
            Assert.True(seiten >= 1)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub ExcelExport_schreibt_die_Tabelle_mit_fester_Kopfzeile_und_oeffnet_sie()
        ' Excel_Speicherort has no extension. The slash form is also what the opener is expected
        ' to receive, so it serves as both file path and expected log entry.
        Dim datei As String = (Excel_Speicherort & ".xls").Replace("\", "/")
        Assert.Equal(datei, Exportieren(datei, Function(e) e.ToolStripExcel))
        Using stream As New FileStream(datei, FileMode.Open, FileAccess.Read)
            Dim blatt As NPOI.SS.UserModel.ISheet = New HSSFWorkbook(stream).GetSheetAt(0)
            ' A split at row 1 shows that the export froze one top row.
            Assert.Equal(1, blatt.PaneInformation.HorizontalSplitPosition)
            Assert.True(blatt.PrintSetup.Landscape)
            ' Row 78 is the sum row. Its value cell is numeric and is compared to two decimals.
            Assert.Equal("Summe Barwerte", blatt.GetRow(78).GetCell(0).StringCellValue)
            Assert.Equal(145680.66, blatt.GetRow(78).GetCell(2).NumericCellValue, 2)
            ' The sheet footer starts with the shared Fußtext.
            Assert.StartsWith(Fußtext, blatt.Footer.Center)
        End Using
    End Sub

    <Fact>
    Sub PdfExport_schreibt_die_Tabelle_als_PDF_und_oeffnet_es()
        Dim datei As String = (Pdf_Speicherort & ".pdf").Replace("\", "/")
        Assert.Equal(datei, Exportieren(datei, Function(e) e.ToolStripPdf))
        ' The file is read as ASCII only to search the PDF structure. The asserts require exactly
        ' one page object and an embedded image.
        Dim pdf As String = File.ReadAllText(datei, Text.Encoding.ASCII)
        Assert.StartsWith("%PDF", pdf)
        Assert.Single(Text.RegularExpressions.Regex.Matches(pdf, "/Type\s*/Page\b"))
        Assert.Contains("/Subtype/Image", pdf)
    End Sub

    <Fact>
    Sub Exporte_in_einen_fehlenden_Ordner_melden_den_Fehler()
        Dim excelOrt As String = Excel_Speicherort
        Dim pdfOrt As String = Pdf_Speicherort
        ' A new GUID folder does not exist, so both exports fail. The original locations are
        ' restored in Finally so later tests export normally.
        Excel_Speicherort = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "Export")
        Pdf_Speicherort = Excel_Speicherort
        Dim meldungen As New List(Of String)
        Dim fest As Integer
        ' The Excel and PDF error boxes get the same step: record the message text, then press OK.
        Dim bestaetigen As Action(Of Form) = Sub(m)
                                                 meldungen.Add(Meldungstext(m))
                                                 Klicken(m, "OK")
                                             End Sub
        Dim f As Form1 = Form1Zeigen()
        Try
            BerechnenLassen(f, Sub(erg)
                                   erg.BeginInvoke(New MethodInvoker(Sub()
                                                                       erg.ToolStripExcel.PerformClick()
                                                                       ' The fixed counts are read between the two failed
                                                                       ' exports; the final assert expects one fixed row
                                                                       ' plus one fixed column.
                                                                       fest = erg.fg5.Rows.Fixed + erg.fg5.Cols.Fixed
                                                                       erg.ToolStripPdf.PerformClick()
                                                                       erg.Close()
                                                                   End Sub))
                               End Sub, bestaetigen, bestaetigen)
        Finally
            f.Dispose()
            Excel_Speicherort = excelOrt
            Pdf_Speicherort = pdfOrt
        End Try
        Assert.Equal(2, meldungen.Count)
        Assert.All(meldungen, Sub(m) Assert.StartsWith("Fehler: ", m))
        ' The grid keeps its fixed row and column.
        Assert.Equal(2, fest)
    End Sub

    <Fact>
    Sub Speichern_unter_und_Speichern_schreiben_die_DEV_Datei()
        Dim pfad As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".DEV")
        Dim f As Form1 = Form1Zeigen()
        Try
            ' DateiWaehlen enters the path into Mono's Save As dialog and presses Save.
            Using New Antworten(Sub(dialog) DateiWaehlen(dialog, pfad))
                f.SpeichernUnterToolStripMenuItem.PerformClick()
            End Using
            ' After saving, the title gets five spaces and the full path appended.
            Assert.Equal("Ertragswertverfahren (detailliert) - syvibex-soft     " & pfad, f.Text)
            ' The third comma-separated field on the file's second line holds Kaufjahr.
            Assert.Equal("2014", File.ReadAllLines(pfad)(1).Split(","c)(2))
            f.Kaufjahr.Text = "2016"
            ' No steps are given, so Speichern on an already named file must write without any
            ' dialog.
            Using New Antworten()
                f.ToolStripButtonSpeichern.PerformClick()
            End Using
            Assert.Equal("2016", File.ReadAllLines(pfad)(1).Split(","c)(2))
        Finally
            f.Dispose()
            File.Delete(pfad)
        End Try
    End Sub

    <Fact>
    Sub Oeffnen_bringt_jedes_Feld_aus_der_DEV_Datei_zurueck()
        Dim pfad As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".DEV")
        Dim f As Form1 = Form1Zeigen()
        Try
            f.Kaufjahr.Text = "2016"
            f.Combo1.SelectedIndex = 2
            f.combo2.SelectedIndex = 3
            f.combo3.SelectedIndex = 1
            f.Jahre.Text = "12"
            f.combo4.SelectedIndex = 2
            f.combo5.SelectedIndex = 1
            f.combo6.SelectedIndex = 1
            ' Each box gets a distinct value, 1000,5 + i, so two swapped fields would show up in
            ' the comparison.
            Dim boxen As C1.Win.C1Input.C1TextBox() = {f.HBVortrag, f.GewVerlustvortrag, f.Köstverlustvortrag, f.Zi1, f.Zi2, f.Zi3, f.KapZinsP, f.ZiR1, f.ZiR2, f.ZiR3, f.ZiR4, f.KapZinsR}
            For i As Integer = 0 To boxen.Length - 1
                boxen(i).Value = 1000.5 + i
            Next
            ' The grid cells used are away from the defaults and include a negative value and
            ' three decimals.
            f.fg3(4, 6) = -1234.5
            f.fg1(5, 3) = 12.125
            f.fg2(12, 4) = 9876.25
            ' All texts are captured before saving. After Neu and Öffnen the same texts must
            ' return in the same order.
            Dim felder As Control() = New Control() {f.Kaufjahr, f.Combo1, f.combo2, f.combo3, f.Jahre, f.combo4, f.combo5, f.combo6}.Concat(boxen).ToArray()
            Dim erwartet As List(Of String) = felder.Select(Function(c) c.Text).ToList()
            ' Setting Dateiname directly lets Speichern write without a file dialog.
            Dateiname = pfad
            f.ToolStripButtonSpeichern.PerformClick()
            f.ToolStripButtonNeu.PerformClick()
            Assert.Equal("2014", f.Kaufjahr.Text)

            Using New Antworten(Sub(dialog) DateiWaehlen(dialog, pfad))
                f.ÖffnenToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(erwartet, felder.Select(Function(c) c.Text).ToList())
            Assert.Equal(-1234.5D, f.fg3(4, 6))
            Assert.Equal(12.125D, f.fg1(5, 3))
            Assert.Equal(9876.25D, CDec(f.fg2(12, 4)))
        Finally
            f.Dispose()
            File.Delete(pfad)
        End Try
    End Sub

    <Fact>
    Sub Beenden_fragt_bei_Aenderungen_Abbrechen_bleibt_Ja_speichert()
        Dim pfad As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".DEV")
        Dim f As Form1 = Form1Zeigen()
        Try
            Eingeben(f.Kaufjahr, "2016", f.Combo1)
            ' Cancel on the unsaved-changes question keeps the form open.
            Using New Antworten(Sub(m) Klicken(m, "Cancel"))
                f.BeendenToolStripMenuItem.PerformClick()
            End Using
            Assert.True(f.Visible)

            ' Ja with a file that cannot be written: the error is shown and the window stays.
            Dateiname = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "fehlt.DEV")
            Using New Antworten(Sub(m) Klicken(m, "Yes"))
                ' Close goes through the same unsaved-changes question as the Beenden menu item.
                f.Close()
                Warten(100)
            End Using
            Assert.True(f.Visible)
            Assert.Equal(fehlertext, f.TTs.Text)

            Dateiname = pfad
            Using New Antworten(Sub(m) Klicken(m, "Yes"))
                f.Close()
                Warten(100)
            End Using
            Assert.False(f.Visible)
            ' Yes with a writable path saves first; the file then holds the changed year 2016.
            Assert.Equal("2016", File.ReadAllLines(pfad)(1).Split(","c)(2))
        Finally
            f.Dispose()
            File.Delete(pfad)
        End Try
    End Sub

    <Fact>
    Sub Bearbeiten_sendet_die_Tasten_an_das_Feld()
        Dim f As Form1 = Form1Zeigen()
        Try
            f.Kaufjahr.Focus()
            Warten(100)
            ' Each menu item sends its key to the focused Kaufjahr. The half-second waits give the
            ' sent keys time to arrive before the text is read.
            f.RückgängigToolStripMenuItem.PerformClick()
            Warten(500)
            Assert.Equal("201", f.Kaufjahr.Text)
            f.AusschneidenToolStripMenuItem.PerformClick()
            Warten(500)
            ' Kaufjahr_KeyPress writes 0 into the emptied year when Ctrl+X arrives.
            Assert.Equal("0", f.Kaufjahr.Text)
            ' Paste puts back the 201 that Ausschneiden placed on the clipboard.
            f.EinfügenToolStripMenuItem.PerformClick()
            Warten(500)
            Assert.Equal("201", f.Kaufjahr.Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Hilfe_oeffnet_die_Hilfedatei_im_Hilfeprogramm()
        Dim log As String = OeffnerAufzeichnen()
        Dim f As Form1 = Form1Zeigen()
        Try
            f.HilfeToolStripMenuItem.PerformClick()
            Dim datei As String = Geoeffnet(log)
            ' MONO_HELP_VIEWER points at the recorder, so the logged argument is the help file
            ' path, and that file must exist.
            Assert.EndsWith("UWertdetail.chm", datei)
            Assert.True(File.Exists(datei))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Weblink_geht_an_das_Oeffnerprogramm()
        Dim log As String = OeffnerAufzeichnen()
        Dim f As Form1 = Form1Zeigen()
        Try
            f.WwwdalberacomToolStripMenuItem.PerformClick()
            ' The menu item hands its web address straight to the desktop opener.
            Assert.Equal("http://www.vendor.example", Geoeffnet(log))
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A small grid with a header row of strings and Decimal values, one of them negative. The
    ''' Druckvorschau and ExcelCreator tests use it without Form1.
    ''' </summary>
    Private Shared Function Tabelle() As C1FlexGrid
        Dim g As New C1FlexGrid
        g.Rows.Count = 3
        g.Cols.Count = 3
        g(0, 0) = "Jahr" : g(0, 1) = "2014" : g(0, 2) = "2015 ff."
        g(1, 0) = "Umsatzerlöse" : g(1, 1) = 1234.5D : g(1, 2) = 2000D
        g(2, 0) = "Barwert" : g(2, 1) = 17.25D : g(2, 2) = -3D
        Return g
    End Function

    <Fact>
    Sub Druckvorschau_zeigt_die_Tabelle_mit_Kopf_und_Fusszeile()
        ' Set here because this test does not go through Form1Zeigen; the expected 1.234,50 and
        ' -3,00 depend on de-DE.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim d As New Druckvorschau
        Try
            d.anzeigen(Tabelle(), 2)
            d.Show()
            Warten(300)
            Dim dokument As C1.C1Preview.C1PrintDocument = d.Vorschau.Document
            ' The rendered table is expected to be the first child of the document body.
            Dim tafel As C1.C1Preview.RenderTable = DirectCast(dokument.Body.Children(0), C1.C1Preview.RenderTable)
            Assert.Equal("Umsatzerlöse", tafel.Cells(1, 0).Text)
            Assert.Equal("1.234,50", tafel.Cells(1, 1).Text)
            Assert.Equal("-3,00", tafel.Cells(2, 2).Text)
            Assert.StartsWith("Ertragswertverfahren (detailliert)", DirectCast(dokument.PageLayout.PageHeader, C1.C1Preview.RenderText).Text)
            Assert.Contains("Seite [pageNo] / [PageCount]", DirectCast(dokument.PageLayout.PageFooter, C1.C1Preview.RenderText).Text)
            Assert.True(dokument.PageLayout.PageSettings.Landscape)
        Finally
            d.Dispose()
        End Try
    End Sub

    <Fact>
    Sub ExcelCreator_speichert_die_Tabelle_und_oeffnet_sie()
        Dim log As String = OeffnerAufzeichnen()
        Dim pfad As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".XLS")
        ' ExcelCreator asks for the target in a file dialog. It is answered with a GUID path so
        ' that runs do not collide.
        Using New Antworten(Sub(dialog) DateiWaehlen(dialog, pfad))
            Call New ExcelCreator().excelExport(Tabelle())
        End Using
        Using stream As New FileStream(pfad, FileMode.Open, FileAccess.Read)
            Dim blatt As NPOI.SS.UserModel.ISheet = New HSSFWorkbook(stream).GetSheetAt(0)
            Assert.Equal("2015 ff.", blatt.GetRow(0).GetCell(2).StringCellValue)
            Assert.Equal(1234.5, blatt.GetRow(1).GetCell(1).NumericCellValue)
        End Using
        ' After saving, ExcelCreator hands the chosen path to the desktop opener.
        Assert.Equal(pfad, Geoeffnet(log))
        File.Delete(pfad)
    End Sub

    <Fact>
    Sub Modulcheck_ohne_Eintrag_ergibt_keine_Version()
        modcheck()
        ' With no module entry, modcheck leaves Version at a value that converts to False.
        Assert.False(CBool(Version))
    End Sub

    <Fact>
    Sub Lizenzpruefung_ohne_Eintraege_bleibt_im_Testmodus()
        Vollversionscheck()
        ' Vollversion stays False after the direct check and again after Form1 has loaded.
        Assert.False(Vollversion)
        Dim f As Form1 = Form1Zeigen()
        Try
            Assert.False(Vollversion)
            Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
