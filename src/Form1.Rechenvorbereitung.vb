' Prepares the inputs and the yearly result grid for a valuation that compares a corporation with
' a partnership. One routine fills empty rate fields with zero and derives the two capitalisation
' rates from them. Two layout routines label column 0 of grid fg4: a 63-row corporate layout and a
' 79-row partnership layout. HBErgebnis relies on the row count set by one of these layouts. It
' then sizes one column per year, copies planning figures from fg2 and sums the commercial result
' before taxes. Every routine catches any exception, shows Module1.fehlertext in TTs and beeps.
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablendeklaration"

#End Region

#Region "Diskontzins berechnen"
    ''' <summary>
    ''' Computes the corporate rate KapZinsP and the partnership rate KapZinsR from the individual
    ''' rate fields.
    ''' </summary>
    Private Sub Diskontzinsberechnen()
        Try
            ' An empty field counts as zero, so the arithmetic below runs on numbers even when the
            ' user leaves inputs blank.
            If Zi1.Text = "" Then
                Zi1.Value = 0
            End If
            If Zi2.Text = "" Then
                Zi2.Value = 0
            End If
            If Zi3.Text = "" Then
                Zi3.Value = 0
            End If
            If KapZinsP.Text = "" Then
                KapZinsP.Value = 0
            End If
            If ZiR1.Text = "" Then
                ZiR1.Value = 0
            End If
            If ZiR2.Text = "" Then
                ZiR2.Value = 0
            End If
            If ZiR3.Text = "" Then
                ZiR3.Value = 0
            End If
            If ZiR4.Text = "" Then
                ZiR4.Value = 0
            End If
            If KapZinsR.Text = "" Then
                KapZinsR.Value = 0
            End If

            ' The summed rates are reduced by Zi3 percent, for example (5 + 3) * (1 - 25 / 100) =
            ' 6.
            KapZinsP.Value = (Zi1.Value + Zi2.Value) * (1 - Zi3.Value / 100)
            ' The partnership rate also subtracts ZiR4 after the percentage reduction, for example
            ' ((4 + 2) * (1 - 30 / 100)) - 1 = 3.2.
            KapZinsR.Value = ((ZiR1.Value + ZiR2.Value) * (1 - ZiR3.Value / 100)) - ZiR4.Value

        Catch
            ' A failure leaves the earlier field values as they were and only signals the error to
            ' the user.
            TTs.Text = Module1.fehlertext
            Beep()
        End Try
    End Sub

#End Region

#Region "Bildschirm Kapitalgesellschaft und Personengesellschaft"
    ''' <summary>
    ''' Sets up the corporate layout: 63 rows with labels in column 0, and unlabelled rows left as
    ''' gaps between the trade-tax, loss-carryforward, corporate-tax and distribution blocks.
    ''' </summary>
    Private Sub BildschirmKapGes()
        Try
            'Anzahl Zeilen
            fg4.Rows.Count = 63
            'Breite der Spalten
            fg4.Cols(0).Width = 250
            'Bezeichnung in Spalte 0
            fg4(0, 0) = "Jahr"
            ' Rows 1 to 15 match the rows that HBErgebnis fills per year, so their order must stay
            ' in step with that routine.
            fg4(1, 0) = "Umsatzerlöse"
            fg4(2, 0) = "Bestandsveränderung"
            fg4(3, 0) = "Sonstige Erträge"
            fg4(4, 0) = "Materialaufwand"
            fg4(5, 0) = "Personalaufwand"
            fg4(6, 0) = "Abschreibungen"
            fg4(7, 0) = "Sonstige Aufwendungen"
            fg4(8, 0) = "Operatives Ergebnis vor Steuern u. Zinsen"
            fg4(9, 0) = "Erträge aus Bet. an KapGes >= 15%"
            fg4(10, 0) = "Erträge aus Bet. an KapGes < 15%"
            fg4(11, 0) = "Ergebnis aus Bet. an PersGes."
            fg4(12, 0) = "Ergebnis vor Steuern u. Zinsen"
            fg4(13, 0) = "Zinsertrag"
            fg4(14, 0) = "Zinsaufwendungen"
            fg4(15, 0) = "Handelsbilanzergebnis vor Steuern"
            fg4(17, 0) = "Gewerbesteuer:"
            fg4(18, 0) = "Handelsbilanzergebnis vor Steuern"
            fg4(19, 0) = "Ertragsteuerliche Korrekturen"
            fg4(20, 0) = "Hinzurechnen"
            fg4(21, 0) = "Kürzungen"
            fg4(22, 0) = "Korrektur wegen Bet. an KapGes."
            fg4(23, 0) = "Korrektur wegen Bet. an PersGes."
            fg4(24, 0) = "Vorläufiger Gewerbeertrag"
            fg4(25, 0) = "Verbrauch Gewerbesteuerverlustvortrag"
            fg4(26, 0) = "BGL für Gewerbesteuer"
            fg4(27, 0) = "Gewerbesteuer"
            fg4(30, 0) = "Gewerbesteuerverlustvortrag:"
            fg4(31, 0) = "Gewerbesteuerverlustvortrag Ende Vorjahr"
            fg4(32, 0) = "Veränderung"
            fg4(33, 0) = "Verbleibender Gewerbesteuerverlustvortrag"
            fg4(35, 0) = "Körperschaftsteuer:"
            fg4(36, 0) = "Handelsbilanzergebnis vor Steuern"
            fg4(37, 0) = "Ertragsteuerliche Korrekturen"
            fg4(38, 0) = "Korrektur wegen Bet. an KapGes."
            fg4(39, 0) = "Einkommen"
            fg4(40, 0) = "Verbrauch Körperschaftsteuerverlustvortrag"
            fg4(41, 0) = "BGL für Körperschaftsteuer"
            fg4(42, 0) = "Körperschaftsteuer"
            fg4(43, 0) = "Solidaritätszuschlag"
            fg4(45, 0) = "Körperschaftsteuerverlustvortrag:"
            fg4(46, 0) = "Körperschaftsteuerverlustvortrag Ende Vorjahr"
            fg4(47, 0) = "Veränderung"
            fg4(48, 0) = "Verbleibender Körperschaftsteuerverlustvortrag"
            ' In this layout, distribution, income tax and discounting come straight after the
            ' corporate-tax carryforward, with the discount factor in row 60.
            fg4(51, 0) = "Jahresüberschuss-/fehlbetrag"
            fg4(52, 0) = "Handelsbilanzverlustvortrag"
            fg4(53, 0) = "Bilanzgewinn-/verlust"
            fg4(54, 0) = "Davon Ausschüttung"
            fg4(55, 0) = "BGL für Einkommensteuer"
            fg4(56, 0) = "Einkommensteuer"
            fg4(57, 0) = "Ergebnis nach Einkommensteuer"
            fg4(58, 0) = "Kapitalerhöhungen-/Herabsetzungen"
            fg4(59, 0) = "Kapitalisierungsgröße"
            fg4(60, 0) = "Diskontierungsfaktor"
            fg4(61, 0) = "Barwert"
            fg4(62, 0) = "Kumulierte Barwerte"
        Catch
            TTs.Text = Module1.fehlertext
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the partnership layout with 79 rows. Rows 0 to 48 carry the same labels as the
    ''' corporate layout, and an income-tax block plus its carryforward follows from row 50.
    ''' </summary>
    Private Sub BildschirmPersGes()
        Try
            'Anzahl Zeilen
            fg4.Rows.Count = 79
            'Breite der Spalten
            fg4.Cols(0).Width = 250
            'Bezeichnung in Spalte 0
            fg4(0, 0) = "Jahr"
            ' These first fifteen rows are shared with the corporate layout, so HBErgebnis can
            ' fill them the same way for either form.
            fg4(1, 0) = "Umsatzerlöse"
            fg4(2, 0) = "Bestandsveränderung"
            fg4(3, 0) = "Sonstige Erträge"
            fg4(4, 0) = "Materialaufwand"
            fg4(5, 0) = "Personalaufwand"
            fg4(6, 0) = "Abschreibungen"
            fg4(7, 0) = "Sonstige Aufwendungen"
            fg4(8, 0) = "Operatives Ergebnis vor Steuern u. Zinsen"
            fg4(9, 0) = "Erträge aus Bet. an KapGes >= 15%"
            fg4(10, 0) = "Erträge aus Bet. an KapGes < 15%"
            fg4(11, 0) = "Ergebnis aus Bet. an PersGes."
            fg4(12, 0) = "Ergebnis vor Steuern u. Zinsen"
            fg4(13, 0) = "Zinsertrag"
            fg4(14, 0) = "Zinsaufwendungen"
            fg4(15, 0) = "Handelsbilanzergebnis vor Steuern"
            fg4(17, 0) = "Gewerbesteuer:"
            fg4(18, 0) = "Handelsbilanzergebnis vor Steuern"
            fg4(19, 0) = "Ertragsteuerliche Korrekturen"
            fg4(20, 0) = "Hinzurechnen"
            fg4(21, 0) = "Kürzungen"
            fg4(22, 0) = "Korrektur wegen Bet. an KapGes."
            fg4(23, 0) = "Korrektur wegen Bet. an PersGes."
            fg4(24, 0) = "Vorläufiger Gewerbeertrag"
            fg4(25, 0) = "Verbrauch Gewerbesteuerverlustvortrag"
            fg4(26, 0) = "BGL für Gewerbesteuer"
            fg4(27, 0) = "Gewerbesteuer"
            fg4(30, 0) = "Gewerbesteuerverlustvortrag:"
            fg4(31, 0) = "Gewerbesteuerverlustvortrag Ende Vorjahr"
            fg4(32, 0) = "Veränderung"
            fg4(33, 0) = "Verbleibender Gewerbesteuerverlustvortrag"
            fg4(35, 0) = "Körperschaftsteuer:"
            fg4(36, 0) = "Handelsbilanzergebnis vor Steuern"
            fg4(37, 0) = "Ertragsteuerliche Korrekturen"
            fg4(38, 0) = "Korrektur wegen Bet. an KapGes."
            fg4(39, 0) = "Einkommen"
            fg4(40, 0) = "Verbrauch Körperschaftsteuerverlustvortrag"
            fg4(41, 0) = "BGL für Körperschaftsteuer"
            fg4(42, 0) = "Körperschaftsteuer"
            fg4(43, 0) = "Solidaritätszuschlag"
            fg4(45, 0) = "Körperschaftsteuerverlustvortrag:"
            fg4(46, 0) = "Körperschaftsteuerverlustvortrag Ende Vorjahr"
            fg4(47, 0) = "Veränderung"
            fg4(48, 0) = "Verbleibender Körperschaftsteuerverlustvortrag"
            ' From here on, rows differ from the corporate layout. Any row-based formatting or
            ' calculation must use the row numbers of the layout in effect.
            fg4(50, 0) = "Einkommensteuer:"
            fg4(51, 0) = "Handelsbilanzergebnis vor Steuern"
            fg4(52, 0) = "Ertragsteuerliche Korrekturen"
            fg4(53, 0) = "Korrektur wegen Bet.an KapGes."
            fg4(54, 0) = "Einkommen"
            fg4(55, 0) = "anzusetzender ESt-Verlustvortrag"
            fg4(56, 0) = "BGL für Einkommensteuer"
            fg4(57, 0) = "Einkommensteuer"
            fg4(58, 0) = "./. anr. Gewerbesteuermessbetrag"
            fg4(59, 0) = "endgültige Einkommensteuer"
            fg4(62, 0) = "Einkommensteuerverlustvortrag:"
            fg4(63, 0) = "Einkommensteuerverlustvortrag Ende Vorjahr"
            fg4(64, 0) = "Veränderung"
            fg4(65, 0) = "Verbleibender Einkommensteuerverlustvortrag"
            ' The closing block of this layout runs from row 68 to 78, and its discount factor is
            ' in row 76.
            fg4(68, 0) = "Jahresüberschuss nach Gewerbesteuer"
            fg4(69, 0) = "Sonderverlustvortrag"
            fg4(70, 0) = "Bilanzgewinn-/verlust"
            fg4(71, 0) = "davon Ausschüttung"
            fg4(72, 0) = "Einkommensteuer"
            fg4(73, 0) = "Ergebnis nach Einkommensteuer"
            fg4(74, 0) = "Sonstige Einlagen-/Entnahmen"
            fg4(75, 0) = "Kapitalisierungsgröße"
            fg4(76, 0) = "Diskontierungsfaktor"
            fg4(77, 0) = "Barwert"
            fg4(78, 0) = "Summe Barwerte"
        Catch
            TTs.Text = Module1.fehlertext
            Beep()
        End Try
    End Sub
#End Region

#Region "Handelsbilanzergebnis vor Steuern"
    ''' <summary>
    ''' Builds one grid column per year and fills rows 0 to 15 with the commercial result before
    ''' taxes.
    ''' </summary>
    Private Sub HBErgebnis()
        Try
            ' Combo index 0 selects a fixed horizon of 300 years. Any other choice uses the year
            ' count from Jahre.
            If combo3.SelectedIndex = 0 Then
                AnzahlJahre = 300
            Else
                AnzahlJahre = CInt(Jahre.Value)
            End If
            ' Column 0 holds the labels, so the grid needs AnzahlJahre + 1 columns.
            fg4.Cols.Count = AnzahlJahre + 1
            Dim Spalte As Integer
            Dim r, r1 As CellRange
            For i = 1 To fg4.Cols.Count - 1
                fg4.Cols(i).Width = 110
            Next
            fg4.Width = 935
            ' Every data cell first gets the FormatT style, and the row-60 range below then
            ' overrides it with FormatX.
            r = fg4.GetCellRange(1, 1, fg4.Rows.Count - 1, fg4.Cols.Count - 1)
            r.Style = fg4.Styles("FormatT")
            'Diskontierungsfaktor
            r1 = fg4.GetCellRange(60, 1, 60, fg4.Cols.Count - 1)
            r1.Style = fg4.Styles("FormatX")
            For z = 1 To AnzahlJahre
                ' Years past the planning horizon repeat fg2's column Planjahre + 1. For example,
                ' with Planjahre = 5 and 8 years, columns 6 to 8 all copy fg2 column 6.
                If z <= Planjahre Then
                    Spalte = z
                Else
                    Spalte = Planjahre + 1
                End If
                fg4(0, z) = fg2(0, Spalte)
                fg4(1, z) = fg2(1, Spalte)
                fg4(2, z) = fg2(2, Spalte)
                fg4(3, z) = fg2(3, Spalte)
                fg4(4, z) = fg2(4, Spalte)
                fg4(5, z) = fg2(5, Spalte)
                fg4(6, z) = fg2(6, Spalte)
                fg4(7, z) = fg2(7, Spalte)
                ' Operating result is the three income rows minus the four expense rows, for
                ' example 1000 + 0 + 50 - 400 - 300 - 100 - 50 = 200.
                fg4(8, z) = fg4(1, z) + fg4(2, z) + fg4(3, z) - fg4(4, z) - fg4(5, z) - fg4(6, z) - fg4(7, z)
                ' The fg2 source rows shift down by one from here, because fg4 row 8 is calculated
                ' rather than copied.
                fg4(9, z) = fg2(8, Spalte)
                fg4(10, z) = fg2(9, Spalte)
                fg4(11, z) = fg2(10, Spalte)
                ' Adds the three participation rows to the operating result.
                fg4(12, z) = fg4(8, z) + fg4(9, z) + fg4(10, z) + fg4(11, z)
                fg4(13, z) = fg2(11, Spalte)
                fg4(14, z) = fg2(12, Spalte)
                ' Interest income is added and interest expense subtracted, for example 200 + 10 -
                ' 30 = 180.
                fg4(15, z) = fg4(12, z) + fg4(13, z) - fg4(14, z)
            Next
        Catch
            ' An exception here can leave the grid partly filled up to the year being processed.
            TTs.Text = Module1.fehlertext
            Beep()
        End Try
    End Sub

#End Region
End Class
