''' <summary>
''' Computes trade tax, the tax base amount (Meßbetrag), the trade income and the usable loss
''' carryforward, all returned through ByRef parameters. Only for year &lt; 2008 with
''' Berechnungsmethode 0 and EÜR 0 does it run up to 10 passes, each deducting the previous pass's
''' tax from income, since the tax depends on income after itself. Every other case takes one pass.
''' </summary>
Module Gewsteuer1
    Public Sub Gewsteuer(ByVal Veranljahr As Integer, ByVal EURO As Integer, ByVal Einko As String, ByVal HSatz As String, ByVal Gesellschaftsform As Integer, ByRef Gewerbsteuer As Double, ByRef Gewverlustvortrag As Double, ByRef Meßbetrag As Double, ByRef Gewerbeertrag As Double, ByVal Berechnungsmethode As Integer, ByVal EÜR As Integer, ByRef Nutzbarerverlustvortrag As Double)
        Dim Bruchteil As Object 'Objekt wird erstellt
        Dim Proz As Object
        Dim Einkommen As Object
        Dim EinkommenAnfang As Object
        Dim GewerbsteuerT(10) As Object
        Dim Gewverlustvortragsnutzung, verlustvortragrest, verlustvortragübrig As Object
        Dim GewerbsteuerE As Integer
        Dim I As Integer
        Dim MeßbetragT(10) As Object
        Dim Beträge(10) As Object
        EinkommenAnfang = Val(Einko)
        Gewerbsteuer = 0
        Proz = Val(Str(HSatz))
        ' Ten passes only where the prior tax must come off income; otherwise the loop runs once.
        If Berechnungsmethode = 0 And EÜR = 0 And Veranljahr < 2008 Then
            GewerbsteuerE = 10
        Else
            GewerbsteuerE = 1
        End If
        Bruchteil = 1
        Gewverlustvortrag = Val(Str(Gewverlustvortrag))
        Einkommen = Val(Einko)

        For I = 1 To GewerbsteuerE
            ' Each pass restarts from the original income, so only the latest tax estimate is
            ' deducted.
            Einkommen = Val(Einko) - Gewerbsteuer
            If Veranljahr < 2004 Then   'steht weiter unten, alte Berechnung, alles so lassen
                Nutzbarerverlustvortrag = Gewverlustvortrag
            ElseIf Gewverlustvortrag < 1000000 Or Einkommen < 1000000 Then
                Nutzbarerverlustvortrag = Gewverlustvortrag
            Else
                verlustvortragrest = Einkommen - 1000000
                Gewverlustvortragsnutzung = 0.6 * verlustvortragrest
                verlustvortragübrig = Gewverlustvortrag - 1000000
                If Gewverlustvortragsnutzung < verlustvortragübrig Then
                    Nutzbarerverlustvortrag = 1000000 + Gewverlustvortragsnutzung
                Else
                    Nutzbarerverlustvortrag = 1000000 + verlustvortragübrig
                End If
            End If
            Einkommen = Einkommen - Nutzbarerverlustvortrag

            ' Rounds down to full hundreds; Int floors, so negative values move further from zero.
            Einkommen = 100 * Int(Einkommen / 100)

            If Veranljahr < 2008 Then
                If Gesellschaftsform = 1 Or Gesellschaftsform = 3 Then
                    Meßbetrag = 0.05 * Einkommen
                    If Meßbetrag < 0 Then Meßbetrag = 0
                ElseIf Gesellschaftsform = 2 Then
                    Einkommen = Einkommen - 24500
                    If Einkommen >= 48000 Then
                        Meßbetrag = 1200 + (Einkommen - 48000) * 0.05
                    ElseIf Einkommen < 48000 And Einkommen >= 36000 Then
                        Meßbetrag = 720 + (Einkommen - 36000) * 0.04
                    ElseIf Einkommen < 36000 And Einkommen >= 24000 Then
                        Meßbetrag = 360 + (Einkommen - 24000) * 0.03
                    ElseIf Einkommen < 24000 And Einkommen >= 12000 Then
                        Meßbetrag = 120 + (Einkommen - 12000) * 0.02
                    ElseIf Einkommen < 12000 And Einkommen >= 0 Then
                        Meßbetrag = Einkommen * 0.01
                    ElseIf Einkommen < 0 Then
                        Meßbetrag = 0
                    End If
                End If
            ElseIf Veranljahr >= 2008 Then
                ' From 2008 a flat 3.5% with no iteration. Example: 100,000 for form 2 leaves
                ' 75,500, so 2,642.5; at a rate of 400 the tax is 10,570.
                If Gesellschaftsform = 2 Then Einkommen = Einkommen - 24500
                Meßbetrag = Einkommen * 0.035
                If Meßbetrag < 0 Then Meßbetrag = 0
                Gewerbsteuer = Meßbetrag * Proz / 100
                If Gewerbsteuer < 0 Then Gewerbsteuer = 0
                runden(Gewerbsteuer, 0)
                Gewerbeertrag = Einkommen
                Exit For
            End If
            Gewerbsteuer = Meßbetrag * Proz / 100 / Bruchteil
            If Berechnungsmethode = 1 Then
                If Val(Str(Veranljahr)) >= 1996 Then
                    Gewerbsteuer = Gewerbsteuer * 5 / 6
                Else
                    Gewerbsteuer = Gewerbsteuer * 5 / 6
                End If
            End If

            runden(Gewerbsteuer, 0)
            If Gewerbsteuer < 0 Then Gewerbsteuer = 0
            GewerbsteuerT(I) = Gewerbsteuer
            MeßbetragT(I) = Meßbetrag
            Gewerbeertrag = Einkommen
            Beträge(I) = Einkommen
            ' Detects the estimates alternating between two values: if this pass equals the one
            ' two back, it takes the previous pass's tax, Meßbetrag and income and stops.
            If I >= 3 Then
                If Math.Abs(Gewerbsteuer) = Math.Abs(GewerbsteuerT(I - 2)) Then
                    Gewerbsteuer = GewerbsteuerT(I - 1)
                    Meßbetrag = MeßbetragT(I - 1)
                    Gewerbeertrag = Beträge(I - 1)
                    Exit For
                End If
            End If
        Next I
        Einko = Str(EinkommenAnfang)
        ' Caps the usable carryforward at the original income, and at zero when that income is
        ' negative.
        If Nutzbarerverlustvortrag > 0 Then
            If Nutzbarerverlustvortrag > (Val(Str(EinkommenAnfang))) Then Nutzbarerverlustvortrag = (Val(Str(EinkommenAnfang)))
            If (Val(Str(EinkommenAnfang))) < 0 Then Nutzbarerverlustvortrag = 0
        End If
    End Sub
End Module
