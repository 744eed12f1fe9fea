''' <summary>
''' Computes corporate income tax and solidarity surcharge for a year, the loss carryforward
''' actually used, and the reduction from a corporate tax credit tied to a distribution. All results
''' go back through ByRef parameters, and the distribution itself is set to 0 there when negative.
''' </summary>
Module Körperschaftsteuer
    Sub KöSteuerberechnen(ByVal VJahr, ByRef Ausschüttung, ByVal JünachGewerbeSteuer, ByVal zVe, ByVal Köstverlustvortrag, ByVal Köstguthaben, ByRef Körperschaftsteuer, ByRef Solizuschlag, ByRef NVerlustvortrag, ByRef Köstguthabenrest)
        Dim ausschKöSt, köStamKSt, Körperschaftsteuersatz, Prozent As Double
        Dim I As Integer
        NVerlustvortrag = 0
        ' Before 2004 the carryforward is used up to the full taxable income.
        If VJahr < 2004 Then 'Berechnung für 2003

            If zVe > 0 Then
                If Köstverlustvortrag > zVe Then
                    NVerlustvortrag = zVe
                Else
                    NVerlustvortrag = Köstverlustvortrag
                End If
            Else
                NVerlustvortrag = 0
            End If

        ElseIf zVe > 0 Then
            Dim begrenzung As Object

            begrenzung = 1000000 'Col.E Zeile 5
            

            ' From 2004, up to 1,000,000 in full, above that 1,000,000 plus 60% of the excess,
            ' never beyond the carryforward.
            If zVe <= begrenzung Then 'Col.F Zeile 4              

                NVerlustvortrag = zVe           
                
                If NVerlustvortrag > Köstverlustvortrag Then NVerlustvortrag = Köstverlustvortrag
            Else
                NVerlustvortrag = begrenzung + 0.6 * (zVe - begrenzung) 'Col.F Zeile 5                

                If NVerlustvortrag > Köstverlustvortrag Then NVerlustvortrag = Köstverlustvortrag
            End If
        Else
            NVerlustvortrag = 0
        End If
        If Köstverlustvortrag < NVerlustvortrag Then NVerlustvortrag = Köstverlustvortrag
        Dim Körperschaftsummeeinkommen = zVe - NVerlustvortrag
        'zvE abzüglich Verlustrücktrag
        If VJahr = 2003 Then Körperschaftsteuersatz = 26.5 / 100 Else If VJahr <> 2003 And VJahr < 2008 Then Körperschaftsteuersatz = 25 / 100 Else If VJahr >= 2008 Then Körperschaftsteuersatz = 15 / 100
        ' Surcharge 5.5% from 1998, 7.5% for 1995 to 1997, otherwise none.
        If VJahr >= 1998 Then Prozent = 5.5 / 100 Else If VJahr < 1998 And VJahr > 1994 Then Prozent = 7.5 / 100 Else Prozent = 0
        If Körperschaftsummeeinkommen > 0 Then
            Körperschaftsteuer = Körperschaftsummeeinkommen * (Körperschaftsteuersatz)
            Solizuschlag = Körperschaftsteuer * (Prozent)
        Else
            Körperschaftsteuer = 0
            Solizuschlag = 0
        End If
        'KörperschaftSteuer = Abgerechnete Körperschaftsteuer für 2001 + Steuernachzahlungen
        For I = 1 To 10 'Rückrechnung
            If Ausschüttung < 0 Then   'Wenn negativ, dann Körperschaft soll
                Ausschüttung = 0
            End If

            ' Credit release is one sixth of the distribution, only for years before 2003 or 2006.
            ' It is capped by the credit spread evenly over the years until 2020. Example: a
            ' credit of 140,000 in 2006 allows 10,000; a distribution of 90,000 would give 15,000,
            ' so 10,000 is used.
            ausschKöSt = (1 / (6)) * (Ausschüttung) 'Col.C 'ausschüttende Kapitalgesellschaft
            If (VJahr >= 2003) And (VJahr <= 2005) Or (VJahr > 2006) Then
                ausschKöSt = 0
            ElseIf VJahr > 2019 Then
                ausschKöSt = 0
            Else
                'Steuernachzahlung des Monats
                köStamKSt = Köstguthaben / (2020 - VJahr) 'Col.D stehende Körperschaftsteuer anlegen
                If ausschKöSt > köStamKSt Then ausschKöSt = köStamKSt 'Vergleich zwischen stehender und angesammelter KSt

            End If
            If ausschKöSt > Köstguthaben Then ausschKöSt = Köstguthaben


        Next I
        Körperschaftsteuer = Körperschaftsteuer - ausschKöSt
        ' The surcharge is recomputed on the tax after the credit reduction.
        Solizuschlag = Körperschaftsteuer * (Prozent)

        Köstguthabenrest = Köstguthaben - ausschKöSt

    End Sub
End Module
