Imports ErtragswertverfahrenDetail

''' <summary>The rules under the jobs; every expected figure is worked out by hand.</summary>
Public Class RegelTests

    ''' <summary>
    ''' Fifth argument 2 selects the Personengesellschaft case with the 24.500 allowance, 1 the
    ''' Kapitalgesellschaft case; profit and Hebesatz are passed as strings.
    ''' </summary>
    <Fact>
    Sub Gewerbesteuer_Freibetrag_Messzahl_und_Verlustvortragsgrenze()
        ' Each Gewsteuer call overwrites these outputs, so one set of variables serves all four
        ' cases below.
        Dim steuer, messbetrag, ertrag, nutzbar As Double
        ' Personengesellschaft 2014: (100.000 - 24.500) x 3,5 % = 2.642,50; x 400 % = 10.570
        Gewsteuer(2014, 1, "100000", "400", 2, steuer, 0, messbetrag, ertrag, 0, 0, nutzbar)
        Assert.Equal(10570, steuer)
        ' Compared to six decimals, because 75.500 x 3,5 % in Double need not come out exactly
        ' 2.642,5.
        Assert.Equal(2642.5, messbetrag, 6)
        ' The taxable profit after the allowance: 100.000 - 24.500 = 75.500.
        Assert.Equal(75500, ertrag)
        ' Kapitalgesellschaft: no allowance, 100.000 x 3,5 % x 400 % = 14.000
        Gewsteuer(2014, 1, "100000", "400", 1, steuer, 0, messbetrag, ertrag, 0, 0, nutzbar)
        Assert.Equal(14000, steuer)
        ' Carryforward 5.000.000 against 3.000.000: 1.000.000 + 60 % x 2.000.000 = 2.200.000
        ' usable; (3.000.000 - 2.200.000) x 3,5 % x 400 % = 112.000
        Gewsteuer(2014, 1, "3000000", "400", 1, steuer, 5000000, messbetrag, ertrag, 0, 0, nutzbar)
        ' Cap of 1.000.000 plus 60 % of the 2.000.000 of profit above it, which is less than the
        ' 5.000.000 carryforward.
        Assert.Equal(2200000, nutzbar)
        Assert.Equal(112000, steuer)
        ' Under the cap the whole carryforward is usable: (500.000 - 200.000) x 3,5 % x 400 % = 42.000
        Gewsteuer(2014, 1, "500000", "400", 1, steuer, 200000, messbetrag, ertrag, 0, 0, nutzbar)
        Assert.Equal(200000, nutzbar)
        Assert.Equal(42000, steuer)
    End Sub

    <Fact>
    Sub Koerperschaftsteuer_Saetze_nach_Jahr_und_Verlustvortragsgrenze()
        ' The outputs are Object and read back with CDbl, so each assertion compares numerically.
        Dim steuer As Object = Nothing, soli As Object = Nothing, genutzt As Object = Nothing, rest As Object = Nothing
        ' 2003: 26,5 % of 100.000 = 26.500, Soli 5,5 % = 1.457,50
        Körperschaftsteuer.KöSteuerberechnen(2003, 0, 100000, 100000, 0, 0, steuer, soli, genutzt, rest)
        Assert.Equal(26500, CDbl(steuer), 6)
        Assert.Equal(1457.5, CDbl(soli), 6)
        ' 2007: 25 %; from 2008: 15 % = 15.000, Soli 825
        Körperschaftsteuer.KöSteuerberechnen(2007, 0, 100000, 100000, 0, 0, steuer, soli, genutzt, rest)
        Assert.Equal(25000, CDbl(steuer), 6)
        Körperschaftsteuer.KöSteuerberechnen(2008, 0, 100000, 100000, 0, 0, steuer, soli, genutzt, rest)
        Assert.Equal(15000, CDbl(steuer), 6)
        ' Soli is 5,5 % of the tax: 15.000 x 5,5 % = 825.
        Assert.Equal(825, CDbl(soli), 6)
        ' 2014, 2.000.000 against a carryforward of 3.000.000: 1.000.000 + 60 % x 1.000.000 =
        ' 1.600.000 usable, 400.000 x 15 % = 60.000
        Körperschaftsteuer.KöSteuerberechnen(2014, 0, 2000000, 2000000, 3000000, 0, steuer, soli, genutzt, rest)
        Assert.Equal(1600000, CDbl(genutzt), 6)
        Assert.Equal(60000, CDbl(steuer), 6)
        ' Before 2004 the carryforward covers the whole income: no tax
        Körperschaftsteuer.KöSteuerberechnen(2003, 0, 2000000, 2000000, 3000000, 0, steuer, soli, genutzt, rest)
        ' Before 2004 the 3.000.000 carryforward absorbs all 2.000.000 of income, leaving nothing
        ' to tax.
        Assert.Equal(2000000, CDbl(genutzt), 6)
        Assert.Equal(0, CDbl(steuer), 6)
    End Sub

    <Fact>
    Sub Nutzbarer_Einkommensteuerverlustvortrag()
        Dim nutzbar As Double
        ' A negative income yields nothing usable, and so does a zero carryforward on the next
        ' call.
        NutzbarerEstVerlustvortrag(2014, -5000, 10000, nutzbar)
        Assert.Equal(0, nutzbar)
        NutzbarerEstVerlustvortrag(2014, 5000, 0, nutzbar)
        Assert.Equal(0, nutzbar)
        ' Under 1.000.000 the income, at most the carryforward
        NutzbarerEstVerlustvortrag(2014, 500000, 200000, nutzbar)
        ' Below the cap the usable amount is the smaller of income and carryforward: min(500.000,
        ' 200.000).
        Assert.Equal(200000, nutzbar)
        ' 2003: the whole income of 2.000.000
        NutzbarerEstVerlustvortrag(2003, 2000000, 3000000, nutzbar)
        Assert.Equal(2000000, nutzbar)
        ' 2014: 1.000.000 + 60 % x 1.000.000 = 1.600.000
        NutzbarerEstVerlustvortrag(2014, 2000000, 3000000, nutzbar)
        Assert.Equal(1600000, nutzbar)
    End Sub

    <Fact>
    Sub Rentenphase_aus_Durchschnitt_und_gewichtetem_Durchschnitt()
        ' Disposed in Finally so a failed assertion does not leave the form open.
        Dim f As Form1 = Form1Zeigen()
        Try
            f.combo2.SelectedIndex = 2
            For jahr As Integer = 1 To 3
                ' Years 1 to 3 of rows in fg2 and fg3 get 10, 20 and 30, the inputs the column 4
                ' figures are checked against.
                f.fg2(1, jahr) = 10 * jahr
                f.fg3(2, jahr) = 10 * jahr
            Next
            ' (10 + 20 + 30) / 3 = 20
            f.combo4.SelectedIndex = 2
            ' No other call runs between setting combo4 and this read, so changing the selection
            ' alone fills column 4.
            Assert.Equal(20D, f.fg2(1, 4))
            Assert.Equal(20D, f.fg3(2, 4))
            ' (1 x 10 + 2 x 20 + 3 x 30) / (1 + 2 + 3) = 140 / 6 = 23,3333
            f.combo4.SelectedIndex = 3
            ' Rounded to four places because 140 / 6 repeats.
            Assert.Equal(23.3333D, Math.Round(CDec(f.fg2(1, 4)), 4))
            Assert.Equal(23.3333D, Math.Round(CDec(f.fg3(2, 4)), 4))
            ' The heading rows of Steuern stay as they are.
            Assert.Null(f.fg3(5, 4))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Sub Datcheck_meldet_Prozentsaetze_Hebesaetze_und_Ausschuettung()
        Dim f As Form1 = Form1Zeigen()
        Try
            ' 101 breaks the percent limit on the fg1 input.
            f.fg1(2, 1) = 101
            Using New Antworten()
                f.Berechnen.PerformClick()
            End Using
            Assert.Equal("Die Angaben in Prozent müssen kleiner als 100% sein", f.TTs.Text)
            ' The check switches to the tab of the grid in question, puts the cursor on the
            ' offending cell and colours the focus OrangeRed.
            Assert.Equal(1, f.TabC.SelectedIndex)
            Assert.Equal({2, 1}, {f.fg1.Row, f.fg1.Col})
            Assert.Equal(Color.OrangeRed, f.fg1.Styles.Focus.BackColor)

            ' 100 passes, so the percent limit lets 100 through despite the wording of the
            ' message.
            f.fg1(2, 1) = 100
            ' 1000 is rejected and 999 later accepted, so the Hebesatz check only catches 1000 and
            ' above, not the 200 to 500 range in the message.
            f.fg1(6, 2) = 1000
            Using New Antworten()
                f.Berechnen.PerformClick()
            End Using
            Assert.Equal("Hebesätze bewegen sich i.d.R. zwischen 200 und 500", f.TTs.Text)
            Assert.Equal({6, 2}, {f.fg1.Row, f.fg1.Col})

            f.fg1(6, 2) = 999
            f.fg3(12, 2) = 101
            Using New Antworten()
                f.Berechnen.PerformClick()
            End Using
            Assert.Equal("Die Angaben in Prozent müssen kleiner als 100% sein", f.TTs.Text)
            ' A percent error in fg3 selects tab 2 instead of tab 1.
            Assert.Equal(2, f.TabC.SelectedIndex)

            ' With one plan year only columns 1 and 2 are checked.
            f.fg3(12, 2) = 100
            ' Column 3 lies outside the checked columns, so 150 raises no error.
            f.fg1(2, 3) = 150
            f.fg2(1, 1) = 1000
            f.fg2(1, 2) = 1000
            ' With all inputs valid the run completes; the callback closes the window it receives,
            ' and the focus colour returns to White.
            BerechnenLassen(f, Sub(e) e.Close())
            Assert.Equal(Color.White, f.fg1.Styles.Focus.BackColor)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Year 1 loses 50.000 (Personalaufwand), year 2 earns 100.000; one plan year, two years of life.
    ''' Verlustvortrag: the loss is carried into year 2 and used there in full: 50.000; taxable
    ''' 50.000 x 20 % = 10.000; Gewerbesteuer (100.000 - 50.000 - 24.500) x 3,5 % x 200 % = 1.785,
    ''' credited in full: 10.000 - 1.785 = 8.215.
    ''' Verlustverrechnung im Verlustjahr: year 1 gets -50.000 x 20 % = -10.000 and carries nothing.
    ''' </summary>
    <Fact>
    Sub Einkommensteuerverlust_wird_vorgetragen_oder_im_Verlustjahr_verrechnet()
        Dim f As Form1 = Form1Zeigen()
        Try
            f.combo3.SelectedIndex = 1
            f.Jahre.Text = "2"
            f.fg2(5, 1) = 50000
            f.fg2(1, 2) = 100000
            BerechnenLassen(f, Sub(e) e.Close())
            ' Row 65 holds the carryforward left at the end of year 1: the full 50.000 loss.
            Assert.Equal(50000D, f.fg4(65, 1))
            Assert.Equal(50000D, f.fg4(55, 2))
            Assert.Equal(0D, f.fg4(65, 2))
            ' Row 59 is the tax after the Gewerbesteuer credit: 10.000 - 1.785 = 8.215.
            Assert.Equal(8215D, Math.Round(CDec(f.fg4(59, 2)), 2))

            ' Switches to offsetting the loss in the loss year itself.
            f.combo5.SelectedIndex = 1
            BerechnenLassen(f, Sub(e) e.Close())
            Assert.Equal(-10000D, f.fg4(59, 1))
            ' Nothing is carried forward because the loss was used in year 1.
            Assert.Equal(0D, f.fg4(65, 1))
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
