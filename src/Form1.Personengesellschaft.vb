' Computes a discounted sum of yearly after-tax results by filling the fg4 grid with one year per
' column. PersRechnen reads plan inputs from fg3 and fg1 and gets tax amounts from Gewsteuer and
' NutzbarerEstVerlustvortrag. It carries loss balances and running totals from column z-1 into
' column z, so the years must be computed from first to last. The total for the last year is shown
' in UWert. The event handlers toggle an input field, start recalculation of rest-phase data and
' open a web address.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub PersRechnen()
        Dim Steuerart As Integer
        Dim Gewerbesteuer As Double
        Dim Meßbetrag As Double
        Dim Gewerbeertrag As Double
        Dim NutzbarerGewVerlustvortrag As Double
        Dim NutzbVerlustvortragsaldo As Double
        Dim i As Integer

        Try
            ' The second and third combo entries both give Steuerart 2.
            Steuerart = Combo1.SelectedIndex + 1
            If Steuerart = 3 Then Steuerart = 2

            Unternehmenswert = 0

            For z = 1 To AnzahlJahre

                ' Rechenjahr advances with z only when combo6 is on its first entry; for example,
                ' Kaufjahr 2010 and z=3 give 2012. Otherwise every year uses the value already
                ' held in the shared field.
                If combo6.SelectedIndex = 0 Then
                    Rechenjahr = Kaufjahr.Value
                    Rechenjahr = Kaufjahr.Value + z - 1
                End If

                ' Years past the plan period all read the input column after the last plan year;
                ' for example, Planjahre 5 and z=8 give i=6.
                If z <= Planjahre Then
                    i = z
                Else
                    i = Planjahre + 1
                End If

                fg4(0, z) = Kaufjahr.Value + z - 1
                fg4(18, z) = fg4(15, z)
                fg4(19, z) = fg3(2, i) - fg3(3, i) + fg3(4, i)
                fg4(20, z) = fg3(6, i)
                fg4(21, z) = -(fg3(7, i))
                fg4(22, z) = -1 * fg4(9, z)
                fg4(23, z) = -(fg4(11, z))
                fg4(24, z) = fg4(18, z) + fg4(19, z) + fg4(20, z) + fg4(21, z) + fg4(22, z) + fg4(23, z)

                ' The opening trade loss balance is the input value in year 1 and the previous
                ' year's closing row 33 after that.
                If z = 1 Then
                    fg4(31, z) = (GewVerlustvortrag.Value)
                Else
                    fg4(31, z) = (fg4(33, z - 1))
                End If

                ' Gewerbesteuer, Meßbetrag and NutzbarerGewVerlustvortrag are not assigned
                ' anywhere else in this method, so the values used below are whatever this call
                ' leaves in them.
                Gewsteuer(Rechenjahr, 1, fg4(24, z), fg1(6, i), Steuerart, Gewerbesteuer, fg4(31, z), Meßbetrag, Gewerbeertrag, 0, 0, NutzbarerGewVerlustvortrag)

                fg4(26, z) = fg4(24, z) - NutzbarerGewVerlustvortrag
                fg4(27, z) = Gewerbesteuer
                fg4(25, z) = NutzbarerGewVerlustvortrag

                ' A profit lowers the balance by NutzbarerGewVerlustvortrag; a loss adds its absolute
                ' value.
                If (fg4(24, z)) > 0 Then
                    fg4(32, z) = -NutzbarerGewVerlustvortrag
                Else
                    fg4(32, z) = Abs(fg4(24, z))
                End If

                fg4(33, z) = fg4(31, z) + fg4(32, z)

                fg4(51, z) = fg4(15, z) ' NOPLAT
                If z = 1 Then
                    fg4(52, z) = HBVortrag.Value
                ElseIf fg4(53, z - 1) < 0 Then
                    fg4(52, z) = -(fg4(53, z - 1))
                Else
                    fg4(52, z) = 0
                End If
                fg4(53, z) = fg4(51, z) - fg4(52, z)

                If fg4(53, z) > 0 Then
                    fg4(54, z) = fg4(53, z) * fg3(12, i) / 100
                Else
                    fg4(54, z) = 0
                End If

                fg4(51, z) = fg4(15, z) ' NOPLAT
                fg4(52, z) = fg3(2, i) - fg3(3, i) + fg3(4, i)
                ' Rows 9 and 10 are weighted by -0.5 for years up to 2008 and by -0.4 after that.
                If Rechenjahr <= 2008 Then
                    fg4(53, z) = -0.5 * (fg4(9, z) + fg4(10, z))
                Else
                    fg4(53, z) = -0.4 * (fg4(9, z) + fg4(10, z))
                End If

                fg4(54, z) = fg4(51, z) + fg4(52, z) + fg4(53, z)

                ' The income-tax loss balance starts at zero and then carries the previous year's
                ' closing row 65.
                If z = 1 Then
                    fg4(63, z) = 0
                Else
                    fg4(63, z) = fg4(65, z - 1)
                End If

                NutzbarerEstVerlustvortrag(Rechenjahr, fg4(54, z), fg4(63, z), NutzbVerlustvortragsaldo)
                fg4(55, z) = NutzbVerlustvortragsaldo ' nutzbarer EST-Verlustvortrag

                fg4(56, z) = fg4(54, z) - fg4(55, z) ' zu versteuerndes Ergebnis

                ' Row 56 is multiplied by the percentage in fg1 row 3; for example, 10,000 at 30
                ' gives 3,000. On the first combo5 entry, a negative result is raised to 0.
                fg4(57, z) = fg4(56, z) * fg1(3, i) / 100
                If combo5.SelectedIndex = 0 Then
                    If fg4(57, z) < 0 Then fg4(57, z) = 0
                End If

                ' Row 58 is 3.8 times Meßbetrag, capped by row 57 and by Gewerbesteuer, floored at
                ' 0; e.g. Meßbetrag 1,000 gives 3,800, cut to 2,500 if row 57 is 2,500.
                fg4(58, z) = 3.8 * Meßbetrag
                If fg4(58, z) > fg4(57, z) Then fg4(58, z) = fg4(57, z)
                If fg4(58, z) > Gewerbesteuer Then fg4(58, z) = Gewerbesteuer
                If fg4(58, z) < 0 Then fg4(58, z) = 0

                fg4(59, z) = fg4(57, z) - fg4(58, z) ' zu versteuerndes Einkommen

                ' With a positive row 54, the balance falls by the usable amount. A loss adds its
                ' absolute value only on the first combo5 entry; otherwise the balance stays
                ' unchanged.
                If fg4(54, z) > 0 Then
                    fg4(64, z) = -NutzbVerlustvortragsaldo ' verbrauchter EST-Verlustvortrag
                ElseIf combo5.SelectedIndex = 0 Then
                    fg4(64, z) = Abs(fg4(54, z))
                Else
                    fg4(64, z) = 0
                End If

                fg4(65, z) = fg4(63, z) + fg4(64, z)

                ' Row 27 holds the Gewerbesteuer written above, so it must be set before this line.
                fg4(68, z) = fg4(15, z) - fg4(27, z)
                ' A negative row 70 from the previous year is deducted this year; for example,
                ' -500 in year 1 makes row 69 equal 500 in year 2.
                If z = 1 Then
                    fg4(69, z) = HBVortrag.Value
                ElseIf fg4(70, z - 1) < 0 Then
                    fg4(69, z) = -(fg4(70, z - 1))
                Else
                    fg4(69, z) = 0
                End If
                fg4(70, z) = fg4(68, z) - fg4(69, z)

                ' Only a positive row 70 is multiplied by the percentage in fg3 row 12.
                If fg4(70, z) > 0 Then
                    fg4(71, z) = fg4(70, z) * fg3(12, i) / 100
                Else
                    fg4(71, z) = 0
                End If

                fg4(72, z) = fg4(59, z)
                fg4(73, z) = fg4(71, z) - fg4(72, z)
                fg4(74, z) = -(fg3(9, i)) + fg3(10, i)
                fg4(75, z) = fg4(73, z) + fg4(74, z)
                If z <= Planjahre Then
                    DiZi = KapZinsP.Value / 100
                Else
                    DiZi = KapZinsR.Value / 100
                End If

                ' The current year's rate is applied over all z years; for example, a rate of 0.08
                ' at z=2 gives 1/1.1664, about 0.857.
                fg4(76, z) = 1 / ((1 + DiZi) ^ z)

                fg4(77, z) = fg4(75, z) * fg4(76, z)

                ' Row 78 is the running total of the discounted values, so its last column is the
                ' result shown below.
                If z = 1 Then
                    fg4(78, z) = fg4(77, z)
                Else
                    fg4(78, z) = fg4(78, z - 1) + fg4(77, z)
                End If

            Next z

            UWert.Text = Format(fg4(78, AnzahlJahre), "###,##0.00 €")

        Catch
            ' Any exception ends the loop early, which leaves later columns of fg4 as they were,
            ' and the error text is shown with a beep.
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    Private Sub combo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo3.SelectedIndexChanged

        Try
            ' The first combo3 entry clears and disables the Jahre input; any other entry enables
            ' it again.
            If combo3.SelectedIndex = 0 Then
                Jahre.Text = ""
                Jahre.Enabled = False
                Label7.Enabled = False
            Else
                Jahre.Enabled = True
                Label7.Enabled = True
            End If

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    Private Sub combo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo4.SelectedIndexChanged
        Try
            ' Recalculates the rest-phase plan data and then the rest-phase tax data, in that
            ' order, after maximalespalte.
            maximalespalte()
            PlandatenRentephaseberechnen()
            SteuerdatenRentephaseberechnen()

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub WwwdalberacomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WwwdalberacomToolStripMenuItem.Click

        Try
            ' Opens a web address in the default program and ignores any error.
            MitStandardprogrammÖffnen("http://www.vendor.example")
        Catch
        End Try
    End Sub

End Class
