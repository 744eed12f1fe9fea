' Values a corporation over AnzahlJahre years by filling grid fg4 one column per year from plan
' inputs in fg3 and rate tables in fg1. Each year runs the same chain: trade tax base and loss
' carryforward, corporate tax base and carryforward, the remaining amount after taxes, then
' payout, discounting and a running present-value sum. The carryforwards and the running sum read
' the previous column, so the years must be computed in ascending order. The total in the last
' column is shown in UWert.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Kapitalisierung"
    Private Sub KapRechnen()

        Try
            Dim rs As Integer
            rs = Combo1.SelectedIndex + 1
            ' Selection index 2 gives the same rs as index 1, so the third combo entry is treated
            ' like the second.
            If rs = 3 Then rs = 2

            Dim Gewerbeertrag As Double
            Dim Gewerbesteuer As Double
            Dim Meßbetrag As Double
            Dim Körperschaftsteuerbetrag As Double
            Dim NutzbarerGewVerlustvortrag As Double
            Dim NutzbarerKöStVerlustvortrag As Double
            Dim Solizuschlag As Double

            'Kapitalisierung
            Unternehmenswert = 0 'löschen, da mehrfaches Berechnen möglich ist 
            For z = 1 To AnzahlJahre
                ' Rechenjahr is only advanced when combo6 has index 0; otherwise it keeps whatever
                ' value it held before this method ran.
                If combo6.SelectedIndex = 0 Then
                    Rechenjahr = Kaufjahr.Value
                    Rechenjahr = Kaufjahr.Value + z - 1
                End If
                Dim pf As Integer
                ' Years beyond the plan all read the column after the last plan year, e.g.
                ' Planjahre 5 and z 7 give pf 6.
                If z <= Planjahre Then
                    pf = z
                Else
                    pf = Planjahre + 1
                End If


                fg4(0, z) = Kaufjahr.Value + z - 1
                fg4(18, z) = fg4(15, z)
                fg4(19, z) = fg3(2, pf) - fg3(3, pf) + fg3(4, pf) 'sonstige, nicht abzugsfäh. Ausgaben
                fg4(20, z) = fg3(6, pf) 'nichtabzugsfähige Spenden

                fg4(21, z) = -fg3(7, pf) 'darlehenszinsen = Hinzurechung Gewerbesteuer
                ' 95 percent of row 9 is taken back out of the trade tax base.
                fg4(22, z) = -0.95 * fg4(9, z) 'Abzug Gewerbesteuer
                fg4(23, z) = -fg4(11, z) 'Korrektur Kö.St und Solz
                fg4(24, z) = fg4(18, z) + fg4(19, z) + fg4(20, z) + fg4(21, z) + fg4(22, z) + fg4(23, z) 'Gewst-Bemessungsgrundlage

                ' The first year starts from the entered trade loss carryforward; later years
                ' chain the closing balance of row 33 from the previous column.
                If z = 1 Then
                    fg4(31, z) = GewVerlustvortrag.Value
                Else
                    fg4(31, z) = fg4(33, z - 1)
                End If

                ' Gewsteuer1 returns the tax, assessment amount and usable carryforward through
                ' its ByRef arguments; those results are copied into rows 25 to 27.
                Gewsteuer1.Gewsteuer(Rechenjahr, 1, fg4(24, z), fg1(6, pf), rs, Gewerbesteuer, fg4(31, z), Meßbetrag, Gewerbeertrag, 0, 0, NutzbarerGewVerlustvortrag) 'Bemessungsgrundlage Gewerbeertrag wichtig: Wenn Gewinn und Verlustberechnung hinzugefügt wird darf Verlustvortrag nicht als Zielvariable genutzt werden 
                fg4(26, z) = fg4(24, z) - NutzbarerGewVerlustvortrag 'Gewinn nach GewSt 
                fg4(27, z) = Gewerbesteuer
                fg4(25, z) = NutzbarerGewVerlustvortrag


                ' A positive base consumes carryforward (negative change); a loss adds its
                ' absolute value to the carryforward.
                If fg4(24, z) > 0 Then
                    fg4(32, z) = -NutzbarerGewVerlustvortrag 'Verbrauch als Negative im Verlustvortrag
                Else
                    fg4(32, z) = Math.Abs(fg4(24, z))
                End If

                fg4(33, z) = fg4(31, z) + fg4(32, z) 'GewerbeverlustVortrag

                'Körperschaftsteuer
                fg4(36, z) = fg4(15, z) 'Steuerlicher Jahresueberschuss

                fg4(37, z) = fg3(2, pf) - fg3(3, pf) + fg3(4, pf) 'sonstige, nicht abzugsfäh.Ausgaben
                fg4(38, z) = -0.95 * (fg4(9, z) + fg4(10, z)) 'Hinzurechnung der Gewerbesteuer
                fg4(39, z) = fg4(36, z) + fg4(37, z) + fg4(38, z) 'BemGrudlage für Körpschst.

                If z = 1 Then
                    fg4(46, z) = Köstverlustvortrag.Value
                Else
                    fg4(46, z) = fg4(48, z - 1)
                End If

                Körperschaftsteuer.KöSteuerberechnen(Rechenjahr, 0, fg4(39, z), fg4(39, z), fg4(46, z), 0, Körperschaftsteuerbetrag, Solizuschlag, NutzbarerKöStVerlustvortrag, 0) 'Körperschaftsteuer
                fg4(40, z) = NutzbarerKöStVerlustvortrag
                'Solidaritätszuschlag von KöSt.
                fg4(41, z) = fg4(39, z) - fg4(40, z)
                ' Tax is the base after loss use times the fg1 row 5 percentage, floored at zero;
                ' row 43 then applies the fg1 row 4 percentage to that tax.
                fg4(42, z) = fg4(41, z) * fg1(5, pf) / 100
                If fg4(42, z) < 0 Then fg4(42, z) = 0
                fg4(43, z) = fg4(42, z) * fg1(4, pf) / 100

                'Vortrag für Körperschaftsteuer
                If fg4(39, z) > 0 Then
                    fg4(47, z) = -NutzbarerKöStVerlustvortrag
                Else
                    fg4(47, z) = Math.Abs(fg4(39, z))
                End If

                fg4(48, z) = fg4(46, z) + fg4(47, z)

                'HB-Vortrag
                fg4(51, z) = fg4(15, z) - fg4(27, z) - fg4(42, z) - fg4(43, z)

                ' Only a negative prior balance in row 53 carries forward, as a positive
                ' deduction; a positive one resets it to zero.
                If z = 1 Then
                    fg4(52, z) = HBVortrag.Value
                ElseIf fg4(53, z - 1) < 0 Then
                    fg4(52, z) = -fg4(53, z - 1)
                Else
                    fg4(52, z) = 0
                End If
                fg4(53, z) = fg4(51, z) - fg4(52, z)

                'fg4_NachKst
                'Erstatellung
                If fg4(53, z) > 0 Then
                    fg4(54, z) = fg4(53, z) * fg3(12, pf) / 100
                Else
                    fg4(54, z) = 0 'Kein Ersatzkapitalisierungszins bei negativem HB-Vortrag 
                End If
                fg4(55, z) = fg4(54, z)

                'Ausschüttungssteuer Berechnung
                fg4(56, z) = fg4(55, z) * fg1(2, pf) / 100 'Ausschüttungsteuer 
                'fg4_Entnahme
                fg4(57, z) = fg4(54, z) - fg4(56, z)
                ' Row 58 is built from fg3 rows 9 and 10 only and is not scaled by any tax rate.
                fg4(58, z) = -fg3(9, pf) + fg3(10, pf)

                fg4(59, z) = fg4(57, z) + fg4(58, z) 'Entnahme nach Privatsteuer 


                If z <= Planjahre Then
                    DiZi = (KapZinsP.Value) / 100
                Else
                    DiZi = (KapZinsR.Value) / 100
                End If
                ' Discount factor compounds over all years so far, e.g. rate 8 and z 2 give 1 /
                ' 1.1664, about 0.857.
                fg4(60, z) = 1 / ((1 + DiZi) ^ (z)) 'Abzinsungsfaktro

                fg4(61, z) = fg4(59, z) * fg4(60, z) 'Barwert

                ' Row 62 is the running sum of present values, so its last column is the total
                ' reported as the company value.
                If z = 1 Then
                    fg4(62, z) = fg4(61, z)
                Else
                    fg4(62, z) = fg4(62, z - 1) + fg4(61, z)
                End If

            Next
            'Unternehmenswert 
            UWert.Text = Format(fg4(62, AnzahlJahre), "###,##0.00 €")
        Catch
            ' Any error in the loop leaves fg4 partly filled and UWert unchanged; only an error
            ' text and a beep signal it.
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

#End Region

End Class
