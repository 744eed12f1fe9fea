Module Module2
    ''' <summary>
    ''' Rounds half upward in place: 1.25 to one place gives 1.3, and -1.25 gives -1.2.
    ''' </summary>
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)
        Dim Multiplikator As Double = 10 ^ Kommastellen ' gibt formel in Klammer an und rechnet basierend vom Ergebnis
        zahl = zahl * Multiplikator
        zahl = zahl + 0.5
        zahl = Int(zahl)
        zahl = zahl / Multiplikator
    End Sub
End Module
