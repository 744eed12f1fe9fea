Module Module1
    Public mistake As Boolean
    Public Dateifehler As Integer
    Public fehlerindex As Integer
    Public Vers As Integer = 233
    Public Dateiname As String
    Public Kopfzeile, docname As String
    Public Reg(7) As Object
    ''' <summary>
    ''' Per-user roaming application data folder.
    ''' </summary>
    Public appdatapath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Ertragswertverfahren_Detail")
    Public Excel_Speicherort As String = appdatapath & "\ErtagswertVerfahren_ALLEVIO"
    ''' <summary>
    ''' Base name without extension; Save adds ".pdf" and, after a failed save, permanently appends
    ''' "_n" here.
    ''' </summary>
    Public Pdf_Speicherort As String = appdatapath & "\ErtagswertVerfahren_ALLEVIO"

    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."
    Public Programmname As String = " - syvibex-soft"
    Public Fußzeile As Object = "© www.syvibex-soft.com"
    Public Fußtext As String = "© www.syvibex-soft.com"
    Public Vollversion As Boolean = True

    ''' <summary>
    ''' Opens a file or web address with the desktop's program for it. Mono's Process.Start of a
    ''' document never reaches xdg-open, so under Unix xdg-open is started directly, with the
    ''' path's backslashes turned into slashes.
    ''' </summary>
    Public Sub MitStandardprogrammÖffnen(ByVal Pfad As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Pfad.Replace("\", "/") & """")
        Else
            Process.Start(Pfad)
        End If
    End Sub

End Module
