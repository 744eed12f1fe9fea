Module Einkommensteuer
    ''' <summary>
    ''' Usable part of the income tax loss carryforward for one year, returned by reference: nothing
    ''' when the income or the carryforward is not positive; before 2004 the income, from 2004 on
    ''' the income up to 1,000,000 in full plus 60% of the income above it; at most the
    ''' carryforward.
    ''' </summary>
    Public Sub NutzbarerEstVerlustvortrag(ByVal VJahr As Integer, ByVal Einkommen As Double, ByVal Verlustvortrag As Double, ByRef Nutzbarerverlustvortrag As Double)
        Dim begrenzung As Double = 1000000

        If Einkommen <= 0 Or Verlustvortrag <= 0 Then
            Nutzbarerverlustvortrag = 0
        ElseIf VJahr < 2004 Or Einkommen <= begrenzung Then
            Nutzbarerverlustvortrag = Einkommen
        Else
            Nutzbarerverlustvortrag = begrenzung + 0.6 * (Einkommen - begrenzung)
        End If

        If Nutzbarerverlustvortrag > Verlustvortrag Then Nutzbarerverlustvortrag = Verlustvortrag
    End Sub
End Module
