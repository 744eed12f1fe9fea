' Sets up the main form's tooltips, grids and status line at load, tracks unsaved edits, and
' writes the entered data to disk. Text boxes and combo boxes store their value on entry in the
' shared fields wertalt and comboindexalt and compare it on leaving. Any difference sets
' datenänderung and sets UWert to "--". The closing handler reads datenänderung to offer a save.
' speichern falls back to speichernunter when no Dateiname is known, and both save routines report
' through abbruch whether the form may close. Most handlers catch their own errors and show
' fehlertext in TTs with a beep.
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. It makes sure the data folder exists, sets the window and
    ''' tooltip texts, builds the row labels, sizes and number styles of fg1, fg2, fg3 and fg4,
    ''' shows the licence state and finally calls neu(). Everything sits in one Try, so an exception
    ''' at any step skips all later steps, including neu(), and only puts fehlertext into TTs.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Ordner EA existiert ?
            If System.IO.File.Exists(appdatapath) Then

            Else
                ' Reached when no file exists at appdatapath; a folder is created under that path,
                ' and DirectoryInfo.Create leaves an already existing folder untouched without
                ' raising an error.
                Dim dieVerzeichnis As New System.IO.DirectoryInfo(appdatapath)
                dieVerzeichnis.Create()
            End If

            Me.Text = "Ertragswertverfahren (detailliert) - NWV"
            ' KeyPreview makes the form receive KeyDown before the focused control, which
            ' Form1_Keydown relies on to turn Enter into a focus move.
            KeyPreview = True
            Me.Location = New Point(0, 0)

            'Tooltips
            ToolTip1.SetToolTip(group1, "Autor:" & Chr(13) & "Dipl.-Kfm. Steuerberater Max Mustermann" & Chr(13) & "www.softwarehaus.example")
            ' Chr(13) starts a new line inside each tooltip text.
            ToolTip1.SetToolTip(Kaufjahr, "Das Jahr, in dem das Unternehmen verkauft wird." & Chr(13) & _
                               "Der Unternehmenswert wird bezogen auf das Verkaufsjahr berechnet.")
            ToolTip1.SetToolTip(Combo1, "Die Steuern werden in Abhängigkeit von der Rechtsform berechnet." & Chr(13) & _
                               "Bei Kapitalgesellschaften wird als Einkommensteuer des Gesellschafters der eingegebene Abgeltungssteuersatz für die Dividenden verwendet." & Chr(13) & _
                               "Bei Personengesellschaften wird der 'Ertragsteuersatz Gesellschafter' herangezogen.")
            ToolTip1.SetToolTip(Combo2, "Üblich sind 3 bis 5 Planungsjahre." & Chr(13) & _
                   "Für jedes Planungsjahr ist eine Planungs-GuV einzugeben (Im Register 'Planungsdaten')." & Chr(13) & _
                   "Zusätzlich ist für alle Jahre, die auf das letzte Planungsjahr folgen (=Rentenphase), eine weitere, unendlich gültige Planungs-GuV einzugeben." & Chr(13) & _
                   "Es wird - wie üblich - eine unendliche Lebensdauer des Unternehmens unterstellt." & Chr(13) & _
                   "Je weiter die Jahre vom Unternehmesverkaufsjahr entfernt liegen, je geringer ist der Diskontierungsfaktor." & Chr(13) & _
                   "Er tendiert gegen 0.")
            ToolTip1.SetToolTip(Combo3, "Üblich ist eine unendliche Lebensdauer. Da der Diskontierungsfaktor bei hoher Jahreszahl gegen 0 geht," & Chr(13) & _
                               "wird quasi auch bei unendlicher Lebensdauer nur ein Unternehmenswert ermittelt," & Chr(13) & _
                               "der unwesentlich von dem Ergebnis bei einer Unternehmensdauer von '50' Jahren abweicht." & Chr(13) & _
                               "Begrenzte Lebensdauer:" & Chr(13) & _
                               "Geben Sie die Anzahl der Jahre ein, die das Unternehmen existieren wird.")
            ToolTip1.SetToolTip(Combo4, "Freie Eingabe:" & Chr(13) & _
                   "D.h.: Im Register 'Planungsdaten' und im Register 'Steuern' müssen Sie sowohl für die Jahre der Planungsphase" & Chr(13) & _
                   "als auch für die Jahre der Rentenphase alle Daten manuell eingeben." & Chr(13) & Chr(13) & _
                   "übrige Alternativen:" & Chr(13) & _
                   "Nur die Daten der Jahre der Planungsphase müssen manuell eingegeben werden." & Chr(13) & _
                   "Die Eingabefelder für die Rentenphase sind gesperrt. Die Daten werden berechnet." & Chr(13) & Chr(13) & _
                   "Gewichtete Durchschnittswerte (Beispiel):" & Chr(13) & _
                   "Umsatzerlöse Jahr 1: 100.000" & Chr(13) & _
                   "Umsatzerlöse Jahr 2: 200.000 €" & Chr(13) & _
                   "Umsatzerlöse Jahr 3: 300.000 €" & Chr(13) & _
                   "Umsatzerlöse Rentenphase jährlich: (1x 100.000 + 2x 200.000 + 3x 300.000)/6 = 233.333")
            ToolTip1.SetToolTip(Combo5, "Verlustverrechnung im Verlustjahr:" & Chr(13) & _
                               "Bei Auswahl dieser Alternative wird unterstellt, daß entsprechend sonstiges zu versteuerndes Einkommen vorhanden ist." & Chr(13) & _
                               "Das führt zu einem Geldzufluss in Höhe der Einkommensteuererstattung." & Chr(13) & _
                               "Standard ist die Option 'Verlustvortrag'.")
            ToolTip1.SetToolTip(Combo6, "Sofern bestimmte Planungsdaten in den einzelnen Jahren gem. Gesetz steuerlich unterschiedlich zu handhaben sind gilt:" & Chr(13) & _
                               "Bei Alternative 1:" & Chr(13) & _
                               "Die Handhabung erfolgt für alle Jahre entsprechend der Gesetzeslage des Kaufjahres (=Standard)." & Chr(13) & _
                               "Alternative 2:" & Chr(13) & _
                               "Die Handhabung erfolgt für jedes Jahr entsprechend der Gesetze, die für das Jahr Gültigkeit haben." & Chr(13) & _
                               "Unabhängig von beiden Alternativen gilt:" & Chr(13) & _
                               "Die von Ihnen eingegebenen Steuersätze gelten unabhängig davon für das jeweilige Jahr.")
            ToolTip1.SetToolTip(fg1, "Die Angaben werden benötigt, um die Steuern auf Firmen- und Gesellschafterebene zu berechnen." & Chr(13) & _
                               "Die Ausschüttung in % gibt an, wieviel % vom Jahresüberschuss nach Abzug der" & Chr(13) & _
                               "Firmensteuern an den Gesellschafter ausgeschüttet wird (= Entnahme bei Personengesellschaft). Zu berücksichtigen ist, daß ggf. keine" & Chr(13) & _
                               "Vollausschüttung erfolgen kann, da ggf.Liquidität für Investitionen etc. zurückbehalten werden muss." & Chr(13) & _
                               "Die ausschüttbaren Beträge werden auf das Verkaufsjahr abdiskontiert und ergeben den Unternehmenswert.")
            ToolTip1.SetToolTip(fg2, "Geben Sie hier die Daten für die Planungsphase I und die Rentenphase (letzte Spalte) ein." & Chr(13) & _
                               "Die grauen Felder sind Berechnungsergebnisse und für Eingaben gesperrt." & Chr(13) & _
                               "Beteiligungserträge werden bei der Gewerbesteuer, Körperschaftsteuer und Einkommensteuer" & Chr(13) & _
                               "entsprechend der Gesetzeslage vom Programm gehandhabt. Daher sind für die Erträge aus Beteiligungen" & Chr(13) & _
                               "keinerlei manuelle Korrekturen im Register ‚Steuern’ vorzunehmen – weder als ertragsteuerliche Korrektur," & Chr(13) & _
                               "noch bei den gewerbesteuerlichen Hinzurechnungen und Kürzungen." & Chr(13) & Chr(13) & _
                               "Erträge aus Bet. an KapGes" & Chr(13) & _
                               "Gem. § 8b(1) KStG: Die Erträge sind steuerfrei. 5% der Dividende gelten als n.abz. Betriebsausgabe." & Chr(13) & _
                               "Das Programm berücksichtigt diese Eingaben entsprechend." & Chr(13) & Chr(13) & _
                               "Erträge aus Bet. an KapGes >= 15%:" & Chr(13) & _
                               "Gem. § 9 Nr.2a GewStG erfolgt eine Kürzung des Gewerbeertrags." & Chr(13) & _
                               "Das Programm berücksichtigt diese Eingabe entsprechend.")
            ToolTip1.SetToolTip(fg3, "Bei KapGes 'Kapitalerhöhungen - /Herabsetzungen':" & Chr(13) & _
                               "Kapitalerhöhungen aus Gesellschaftsmitteln vermindern den Geldzufluss beim Gesellschafter." & Chr(13) & _
                               "Kapitalminderungen in Form von Rückzahlungen an die Gesellschafter erhöhen den Geldzufluss" & Chr(13) & _
                               "Bei PersGes. 'Veränderung der Kapitalkonten':" & Chr(13) & _
                               "Hierbei handelt es sich um Einlagen und Entnahmen, soweit sie zusätzlich zum Ausschüttungsbetrag vorgenommen worden sind." & Chr(13) & Chr(13) & _
                               "Beteiligungserträge:" & Chr(13) & _
                               "Werden bei der Gewerbesteuer, Körperschaftsteuer und Einkommensteuer" & Chr(13) & _
                               "entsprechend der Gesetzeslage vom Programm gehandhabt. Daher sind für die Erträge aus Beteiligungen" & Chr(13) & _
                               "keinerlei manuelle Korrekturen im Register ‚Steuern’ vorzunehmen – weder als ertragsteuerliche Korrektur," & Chr(13) & _
                               "noch bei den gewerbesteuerlichen Hinzurechnungen und Kürzungen." & Chr(13) & _
                               "Alle hierfür erforderlich Daten werden im Register 'Planungsdaten' eingegeben.")
            ' One explanatory text serves the interest group box and all seven interest inputs Zi1
            ' to Zi3 and ZiR1 to ZiR4, so it is built once in s and attached to each of them.
            Dim s As String = "Kapitalisierungszins = (Basiszins + Risikozuschlag)/(1-Ertragsteuersatz/100)-Wachstumsabschlag" & Chr(13) & _
                   "Der Diskontierungsfaktor und damit der Unternehmenswert hängt maßgeblich von den hier eingegebenen Werten ab." & Chr(13) & Chr(13) & _
                   "Basiszins:" & Chr(13) & _
                   "Rendite einer risikolosen Geldanlage: Umlaufrendite für öffentliche Anleihen am Bewertungsstichtag (siehe Kapitalmarktstatistik der deutschen Bundesbank)" & Chr(13) & Chr(13) & _
                   "Risikozuschlag:" & Chr(13) & _
                   "Aufgrund empirischer Erhebungen in der Vergangenheit werden für Deutschland Marktrisikoprämien zwischen" & Chr(13) & _
                   "5% und 6% vorgeschlagen (vgl. Schmalenbach-Gesellschaft, ZfbF 1996)." & Chr(13) & _
                   "Die Risikozuschläge sind auch vor dem Hintergrund der Rechtsprechung zu bemessen, die nur selten mehr als 2% toleriert hat." & Chr(13) & Chr(13) & _
                   "Einkommensteuersatz:" & Chr(13) & _
                   "Es gilt der typisierte Einkommensteuersatz (zur Zeit 35%)" & Chr(13) & Chr(13) & _
                   "Wachstumsabschlag:" & Chr(13) & _
                   "Er berücksichtigt das jährliche Unternehmenswachstum in der Rentenphase. Dadurch sinkt der Kapitalisierungszins in der Rentenphase," & Chr(13) & _
                   "der Diskontierungsfaktor und der Unternehmenswert steigen." & Chr(13) & _
                   "Ein negatives Wachstum ist mit negativem Vorzeichen einzugeben."
            ToolTip1.SetToolTip(GroupBox3, s)
            ToolTip1.SetToolTip(Zi1, s)
            ToolTip1.SetToolTip(Zi2, s)
            ToolTip1.SetToolTip(Zi3, s)
            ToolTip1.SetToolTip(ZiR1, s)
            ToolTip1.SetToolTip(ZiR2, s)
            ToolTip1.SetToolTip(ZiR3, s)
            ToolTip1.SetToolTip(ZiR4, s)
            ToolTip1.SetToolTip(Jahre, "Anzahl der Jahre, die das Unternehmen existiert. " & _
                               "Je länger ein Unternehmen existiert, je geringer sind die Auswirkungen der letzten Jahre auf den Unternehmenswert," & Chr(13) & _
                               "da sich der Diskontfaktor recht schnell dem Wert 0 annähert.")

            '---------------------------------------------------------------------------------------------
            'Steuersätze fg1
            '---------------------------------------------------------------------------------------------
            GroupBox2.Width = group1.Width
            '---------------------------------------------------------------------------------------------
            'Größe der Grids
            fg1.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' fg1 gets 7 rows and 8 columns. Row 0 is the year header, row 1 a caption, rows 2 to
            ' 6 the five tax rates, and column 0 holds the labels. The height loop runs after the
            ' count is set so that all 7 rows get 20 pixels.
            fg1.Cols.Count = 8
            fg1.Rows.Count = 7
            For i = 0 To fg1.Rows.Count - 1
                fg1.Rows(i).Height = 20
            Next


            Dim fettA As CellStyle = fg1.Styles.Add("bold")
            fettA.Font = New Font("Tahoma", 8, FontStyle.Bold)

            'Formate
            Dim fgft4 As CellStyle = fg1.Styles.Add("Formatierung")
            fgft4.Format = "c"
            fgft4.DataType = GetType(System.Decimal)
            Dim F3 As CellStyle = fg1.Styles.Add("FormatC")
            ' FormatC shows values with three decimals, so a rate entered as 15 is displayed as 15
            ' followed by three zero decimals, and the cells get the Decimal data type.
            F3.Format = "N3"
            F3.DataType = GetType(System.Decimal)

            'Prozentwerte
            Dim R3 As CellRange = fg1.GetCellRange(2, 1, 6, 6) 'Spalten
            ' The range covers rows 2 to 6 and columns 1 to 6, the five rate rows in six data
            ' columns. Caption row 1 and column 7 keep the default style.
            R3.Style = fg1.Styles("FormatC")


            '---------------------------------------------------------------------------------------------
            'Spaltenbreiten
            fg1.Cols(0).Width = 220
            '---------------------------------------------------------------------------------------------
            'Beschriftungen in Spalte 0 
            fg1(0, 0) = "Jahr"
            ' Row 1 carries only a caption and lies outside the formatted range, so it stays plain
            ' text.
            fg1(1, 0) = "Steuersätze in % :"
            fg1(2, 0) = "Abgeltungssteuersatz auf Dividenden"
            fg1(3, 0) = "Ertragsteuersatz Gesellschafter"
            fg1(4, 0) = "Solidaritätszuschlag auf Körperschaftsteuer"
            fg1(5, 0) = "Körperschaftsteuersatz"
            fg1(6, 0) = "Hebesatz (Gewerbesteuer)"

            '---------------------------------------------------------------------------------------------
            'Steuereinstellungen fg3
            '---------------------------------------------------------------------------------------------
            '---------------------------------------------------------------------------------------------
            'Schrift formatieren für Register Planzahlen

            Dim F1A As CellStyle = fg3.Styles.Add("boldA")
            F1A.Font = New Font("Tahoma", 8, FontStyle.Bold)

            ' FormatK is currency with two decimals and FormatV plain numbers with three decimals.
            ' Both give their cells the Decimal data type.
            Dim cs1 As CellStyle = fg3.Styles.Add("FormatK")
            cs1.Format = "C2"
            cs1.DataType = GetType(System.Decimal)

            Dim cs3 As CellStyle = fg3.Styles.Add("FormatV")
            cs3.Format = "N3"
            cs3.DataType = GetType(System.Decimal)


            'Euro / Zahlenwerte
            Dim fg3a As CellRange = fg3.GetCellRange(2, 1, 4, 6) 'Spalten
            ' Currency goes to rows 2 to 4, 6 to 7 and 9 to 10 in columns 1 to 6. The caption rows
            ' 1, 5, 8 and 11 fall between these ranges and are not formatted as money.
            fg3a.Style = fg3.Styles("FormatK")
            Dim fg3b As CellRange = fg3.GetCellRange(6, 1, 7, 6) 'Spalten
            fg3b.Style = fg3.Styles("FormatK")
            Dim fg3c As CellRange = fg3.GetCellRange(9, 1, 10, 6) 'Spalten
            fg3c.Style = fg3.Styles("FormatK")
            Dim fg3aa As CellRange = fg3.GetCellRange(12, 1, 12, 6) 'Spalten
            ' Row 12 holds the payout percentage of the annual surplus, so it gets the
            ' three-decimal number style instead of currency.
            fg3aa.Style = fg3.Styles("FormatV")


            'Beschriftungen in Spalte 0 
            fg3(0, 0) = "Jahr"
            ' The labels fall under four captions: row 1 for income-tax corrections, row 5 for
            ' trade-tax additions and reductions, row 8 for capital changes, and row 11 for
            ' payouts. These match the gaps in the styled ranges above.
            fg3(1, 0) = "Ertragsteuern (€) :"
            fg3(2, 0) = "nicht abzugsfähige Betriebsausgaben"
            fg3(3, 0) = "steuerfreie Erträge"
            fg3(4, 0) = "außerbilanzielle Korrekturen"
            fg3(5, 0) = "Gewerbesteuer (€) :"
            fg3(6, 0) = "Hinzurechnungen"
            fg3(7, 0) = "Kürzungen"
            fg3(8, 0) = "Kapitalerhöhungen/-Herabsetzungen"
            fg3(9, 0) = "Kapitalerhöhung gegen Einlage"
            fg3(10, 0) = "Effektive Kapitalherabsetzung"
            fg3(11, 0) = "Ausschüttungen"
            fg3(12, 0) = "Ausschüttung in % vom Jahresüberschuss"

            '---------------------------------------------------------------------------------------------
            'Größe der Grids
            fg3.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' 13 rows cover header row 0 plus label rows 1 to 12.
            fg3.Rows.Count = 13
            fg3.Cols.Count = 8
            '---------------------------------------------------------------------------------------------
            'Spaltenbreiten
            fg3.Cols(0).Width = 220
            For i = 0 To fg3.Rows.Count - 1
                fg3.Rows(i).Height = 20
            Next
            ' Thirteen rows of 20 pixels need 260 pixels, so the height of 265 leaves 5 pixels
            ' beyond them.
            fg3.Height = 265
            '---------------------------------------------------------------------------------------------
            'GuV-Daten Grid
            'Beschriftungen in Spalte 0 
            fg2(0, 0) = "Jahr"
            ' Rows 1 to 7 hold the operating profit-and-loss items, rows 8 to 10 the investment
            ' income split by stake size and legal form, and rows 11 and 12 the interest items.
            fg2(1, 0) = "Umsatzerlöse"
            fg2(2, 0) = "Bestandsveränderung"
            fg2(3, 0) = "Sonstige Erträge"
            fg2(4, 0) = "Materialaufwand"
            fg2(5, 0) = "Personalaufwand"
            fg2(6, 0) = "Abschreibungen"
            fg2(7, 0) = "Sonstige Aufwendungen"
            fg2(8, 0) = "Erträge aus Bet. an KapGes >= 15%"
            fg2(9, 0) = "Erträge aus Bet. an KapGes < 15%"
            fg2(10, 0) = "Ergebnis aus Bet. an PersGes."
            fg2(11, 0) = "Zinsertrag"
            fg2(12, 0) = "Zinsaufwendungen"
            fg2.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' Größe der Grids
            fg2.Rows.Count = 13
            ' Column 0 holds the labels, which leaves columns 1 to 7 for the year values.
            fg2.Cols.Count = 8

            ' Spaltenbreiten
            fg2.Cols(0).Width = 220
            For i = 0 To fg2.Rows.Count - 1
                fg2.Rows(i).Height = 20
            Next
            ' Same arithmetic as for fg3: 13 rows of 20 pixels take 260 of the 265 pixels.
            fg2.Height = 265

            'Schrift formatieren für Register Planzahlen
            'Format E=Währung
            Dim F7 As CellStyle = fg2.Styles.Add("FormatE")
            F7.Format = "C2"
            F7.DataType = GetType(System.Decimal)

            'Spaltendaten bis
            Dim R1 As CellRange = fg2.GetCellRange(1, 1, 11, 2) 'Spalten
            ' The currency style is applied to rows 1 to 11 of columns 1 and 2. The other data
            ' cells of fg2 keep the default style here.
            R1.Style = fg2.Styles("FormatE")


            '---------------------------------------------------------------------------------------------Checkgrid

            fg4.AllowEditing = False

            ' fg4 was just made read-only. FormatT (currency, two decimals) and FormatX (six
            ' decimals) are added to its style collection under these names.
            Dim grFormatT As CellStyle = fg4.Styles.Add("FormatT")
            grFormatT.Format = "C2"
            grFormatT.DataType = GetType(System.Decimal)

            Dim grFormatT6 As CellStyle = fg4.Styles.Add("FormatX")
            grFormatT6.Format = "N6"
            grFormatT6.DataType = GetType(System.Decimal)


            '----------------------------------------------------------------------------------------Benutzerhilfe
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\UWertdetail.chm"
            Me.Location = New Point(0, 0)

            'alle Zellen deselektieren
            fg1.Select(0, 0, 0, 0)
            ' Selecting the fixed cell (0,0) in each input grid leaves no data cell highlighted
            ' when the form appears.
            fg2.Select(0, 0, 0, 0)
            fg3.Select(0, 0, 0, 0)

            ' Vollversionscheck has to run before Vollversion and Reg are read, because the status
            ' text below is built from them, with Reg(1) and Reg(2) joined by a space.
            Vollversionscheck()

            If Vollversion Then
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            Else
                ToolStripStatusLabel1.Text = "Testversion"
            End If


            ' neu() runs last, after every grid already has its row and column counts and its
            ' styles.
            neu()

        Catch

            ' Any exception in the load steps lands here. The form still opens, but nothing after
            ' the failing step has run.
            TTs.Text = fehlertext

        End Try
    End Sub

    ''' <summary>
    ''' Asks only when datenänderung is set, otherwise the form closes without a prompt. Cancel
    ''' keeps the form open. No stops the program at once with End, without saving and without
    ''' finishing the normal close. Yes saves through speichern.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If datenänderung Then
                Select Case MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & _
                       "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                    Case MsgBoxResult.No
                        End
                    Case MsgBoxResult.Yes
                        speichern()
                        ' abbruch is True when the Save As dialog was cancelled or writing the
                        ' file failed, which keeps the form open, and False after a save.
                        If abbruch = True Then
                            e.Cancel = True
                        End If
                End Select
            End If
        Catch

            ' An exception here leaves e.Cancel unchanged, so the close goes on after the message
            ' and beep.
            TTs.Text = fehlertext
            Beep()

        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control in tab order, as Tab would. Handled keeps the focused
    ''' control from processing Enter itself. This works only because Form1_Load sets KeyPreview.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Compares the text on leaving with wertalt, which TextBox_gotfocus stored on entry. Only the
    ''' net difference counts: replacing 4 by 5 sets datenänderung, but changing 4 to 5 and back to
    ''' 4 before leaving does not. Setting UWert to "--" marks the shown result as out of date.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
      Kaufjahr.Leave, KapZinsR.Leave, Jahre.Leave, ZiR4.Leave, ZiR3.Leave, ZiR2.Leave, ZiR1.Leave, _
      KapZinsP.Leave, Zi3.Leave, Zi2.Leave, Zi1.Leave, Köstverlustvortrag.Leave, GewVerlustvortrag.Leave, HBVortrag.Leave

        Try
            ' tb and wertalt are form-level fields shared by every listed box, so the comparison
            ' refers to the text stored at the last GotFocus.
            tb = DirectCast(sender, TextBox)

            If wertalt <> tb.Text Then
                datenänderung = True
                UWert.Text = "--"
            End If

        Catch

            TTs.Text = fehlertext
            Beep()

        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
      Kaufjahr.GotFocus, KapZinsR.GotFocus, Jahre.GotFocus, ZiR4.GotFocus, ZiR3.GotFocus, ZiR2.GotFocus, ZiR1.GotFocus, _
      KapZinsP.GotFocus, Zi3.GotFocus, Zi2.GotFocus, Zi1.GotFocus, Köstverlustvortrag.GotFocus, GewVerlustvortrag.GotFocus, HBVortrag.GotFocus

        ' Stores the text on entry as the reference value that TextBox_Leave compares against.
        tb = DirectCast(sender, TextBox)
        wertalt = tb.Text

    End Sub

    ''' <summary>
    ''' Runs for the seven interest inputs. A non-empty value above 100 is replaced by 0 and focus
    ''' is sent back, so 120 becomes 0 while 100 stays. Empty text skips the check and still reaches
    ''' Diskontzinsberechnen. Text CDbl cannot convert, such as "abc", throws, so the Catch beeps
    ''' and Diskontzinsberechnen is not called. In the WinForms focus event order Leave fires before
    ''' LostFocus, so TextBox_Leave has already compared the text before any reset here.
    ''' </summary>
    Private Sub TextBox_Diskontzins(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZiR4.LostFocus, _
   ZiR3.LostFocus, ZiR2.LostFocus, ZiR1.LostFocus, Zi3.LostFocus, Zi2.LostFocus, Zi1.LostFocus
        Try
            tb = DirectCast(sender, TextBox)
            If tb.Text <> "" Then
                If CDbl(tb.Text) > 100 Then
                    ' The integer 0 is converted implicitly to the text "0".
                    tb.Text = 0
                    tb.Focus()
                End If
            End If


            Diskontzinsberechnen()

        Catch

            TTs.Text = fehlertext
            Beep()

        End Try
    End Sub


    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                combo2.GotFocus, Combo1.GotFocus, combo4.GotFocus, combo3.GotFocus, combo5.GotFocus, combo6.GotFocus

        ' Stores the selected index on entry in comboindexalt, the reference for combo_leave. tk
        ' is a form-level field as well.
        tk = DirectCast(sender, ComboBox)
        comboindexalt = tk.SelectedIndex

    End Sub

    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            combo2.Leave, Combo1.Leave, combo4.Leave, combo3.Leave, combo5.Leave, combo6.Leave
        Try
            tk = DirectCast(sender, ComboBox)
            ' Flags a change only when SelectedIndex differs from the index stored on entry.
            ' Choosing another entry and going back to the first before leaving counts as no
            ' change.
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                UWert.Text = "--"
            End If

        Catch

            TTs.Text = fehlertext
            Beep()

        End Try

    End Sub


    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub


    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Moving focus to EG takes it from the control being edited, so that control's Leave and
        ' LostFocus handlers run and record the edit before speichern collects the data.
        EG.Focus()

        speichern()
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub


    Private Sub SpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernToolStripMenuItem.Click
        speichern()
    End Sub


    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        speichernunter()
    End Sub
    ''' <summary>
    ''' Calls Eingabedaten before the dialog opens and offers only the .DEV filter. On OK, EG is
    ''' written to the chosen file, and that path becomes Dateiname for later direct saves and
    ''' appears in the title and in TTs. abbruch ends True after a cancelled dialog or an exception
    ''' and False after a finished write.
    ''' </summary>
    Private Sub speichernunter()
        Try

            Eingabedaten()
            SaveFileDialog1.Filter = "(*.DEV)|*.DEV"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' TextComma writes comma-separated text. AsDisplayed stores each cell's formatted
                ' display string, for example a currency cell with its symbol and separators, not
                ' the raw Decimal.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Me.Text = "Ertragswertverfahren (detailliert)" + Programmname + "     " + Dateiname
                TTs.Text = Dateiname
                ' Cleared only after SaveGrid returned. On an exception the Catch leaves
                ' datenänderung as it was and sets abbruch.
                datenänderung = False
                abbruch = False

            Else
                abbruch = True

            End If


        Catch

            abbruch = True
            TTs.Text = fehlertext
            Beep()

        End Try
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neu()
    End Sub
    ''' <summary>
    ''' With a known Dateiname, the file is overwritten without a dialog. Otherwise FileName is
    ''' cleared so the dialog opens empty, and speichernunter sets datenänderung and abbruch itself.
    ''' </summary>
    Private Sub speichern()
        Try
            If Dateiname <> "" Then

                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                ' datenänderung and abbruch are reset only after SaveGrid returned. An exception
                ' jumps to the Catch instead, which sets abbruch so that a pending close is
                ' cancelled.
                datenänderung = False
                abbruch = False
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch

            abbruch = True
            TTs.Text = fehlertext
            Beep()

        End Try
    End Sub

End Class
