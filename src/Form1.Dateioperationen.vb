' Moves the form's input between its controls and EG, a row-and-column table that is loaded from a
' comma-separated .DEV file; it also resets the form to defaults, checks the input and runs the
' calculation. öffnen loads a file into EG and copies it out to the numeric fields, the combo
' boxes and the grids fg3, fg1 and fg2, and Eingabedaten copies the same values back into EG with
' the same row layout, so the two must be changed together. Berechnen_Click runs Datcheck, which
' sets the shared flag mistake, and goes on to the calculation and the result dialog only while
' mistake stays False. Most methods catch any error, show fehlertext in TTs and beep rather than
' rethrowing.
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Dateioperationen"
    ''' <summary>
    ''' Loads a .DEV file chosen by the user into EG and spreads it over the form. Rows 1 to 29 hold
    ''' single values in column 2; rows 30 to 41 hold fg3, rows 42 to 47 hold fg1 and rows 48 onward
    ''' hold fg2, each in columns 1 to 6.
    ''' </summary>
    Private Sub öffnen()
        Try
            OpenFileDialog1.Filter = "(*.DEV)|*.DEV"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' AsDisplayed loads the cells as formatted text, which is why the code below
                ' compares cells with "" before assigning them.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed)

                Dateiname = OpenFileDialog1.FileName

                ' The title and the status text both show the full path of the loaded file.
                Me.Text = "Ertragswertverfahren (detailliert)" & Programmname & "     " & Dateiname
                TTs.Text = Dateiname

                TabC.SelectedIndex = 0

                'Reihe 1 -> DEV-Tabelle

                If EG(1, 2) <> "" Then Kaufjahr.Value = EG(1, 2)

                ' Unlike the other values, these cells are not tested for "": an empty or
                ' non-numeric cell makes CByte throw, the Catch shows fehlertext, and every field
                ' after this point keeps its previous value.
                Combo1.SelectedIndex = CByte(EG(2, 2))
                combo2.SelectedIndex = CByte(EG(3, 2))
                combo3.SelectedIndex = CByte(EG(4, 2))
                combo4.SelectedIndex = CByte(EG(5, 2))
                combo5.SelectedIndex = CByte(EG(6, 2))
                combo6.SelectedIndex = CByte(EG(7, 2))

                If EG(8, 2) <> "" Then Jahre.Value = EG(8, 2)
                If EG(14, 2) <> "" Then HBVortrag.Value = EG(14, 2)
                If EG(15, 2) <> "" Then GewVerlustvortrag.Value = EG(15, 2)
                If EG(16, 2) <> "" Then Köstverlustvortrag.Value = EG(16, 2)
                If EG(21, 2) <> "" Then Zi1.Value = EG(21, 2)
                If EG(22, 2) <> "" Then Zi2.Value = EG(22, 2)
                If EG(23, 2) <> "" Then Zi3.Value = EG(23, 2)
                If EG(24, 2) <> "" Then KapZinsP.Value = EG(24, 2)
                If EG(25, 2) <> "" Then ZiR1.Value = EG(25, 2)
                If EG(26, 2) <> "" Then ZiR2.Value = EG(26, 2)
                If EG(27, 2) <> "" Then ZiR3.Value = EG(27, 2)
                If EG(28, 2) <> "" Then ZiR4.Value = EG(28, 2)
                If EG(29, 2) <> "" Then KapZinsR.Value = EG(29, 2)

                'Reihe 2 -> Fg3:Reinertrag

                j = 29
                ' Row offset 29 maps fg3 row i, column z to EG row 29+i, so for example fg3(3,4)
                ' comes from EG(32,4).
                For i = 1 To 12
                    For z = 1 To 6
                        ' Empty cells are skipped, so the grid keeps whatever it held before for
                        ' those cells.
                        If EG(j + i, z) <> "" Then fg3(i, z) = EG(j + i, z)
                    Next
                Next


                'Reihe 3 -> FG1: Schenkungssteuer

                j = 41
                ' Offset 41 maps fg1 rows 1 to 6 to EG rows 42 to 47.
                For i = 1 To 6
                    For z = 1 To 6
                        If EG(j + i, z) <> "" Then fg1(i, z) = EG(j + i, z)
                    Next
                Next

                'Reihe 4 -> Fg2:Mietausfall           

                j = 47
                ' Offset 47 maps fg2 row 1 to EG row 48; the number of rows read follows the
                ' current size of fg2, not the file.
                For i = 1 To fg2.Rows.Count - 1
                    For z = 1 To 6
                        If EG(j + i, z) <> "" Then fg2(i, z) = EG(j + i, z)
                    Next
                Next

                ' Only a complete load clears the change flag; a load that fails partway leaves it
                ' as it was.
                datenänderung = False

            End If

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

        ' These two lines sit outside the Try, so they also run when the dialog is cancelled or
        ' the load fails.
        Me.KeyPreview = True
        fg1.Select(0, 0, 0, 0)
    End Sub


    ''' <summary>
    ''' Resets every input to its starting value and forgets the current file name, so the form no
    ''' longer belongs to a file.
    ''' </summary>
    Private Sub neu()
        Try
            group1.Focus()
            Me.Text = "Ertragswertverfahren (detailliert)" & Programmname
            datenänderung = False
            Dateiname = ""

            ' The inner Try lets Kaufjahrrechnen and the selection reset below still run when
            ' setting a default fails.
            Try
                Kaufjahr.Value = 2014
                Combo1.SelectedIndex = 0
                combo2.SelectedIndex = 0
                combo3.SelectedIndex = 0
                combo4.SelectedIndex = 0
                combo5.SelectedIndex = 0
                combo6.SelectedIndex = 0
                HBVortrag.Value = 0
                GewVerlustvortrag.Value = 0
                Köstverlustvortrag.Value = 0

                Zi1.Value = 10
                Zi2.Value = 2
                Zi3.Value = 35
                KapZinsP.Value = 0

                ZiR1.Value = 10
                ZiR2.Value = 2
                ZiR3.Value = 35
                ZiR4.Value = 2
                KapZinsR.Value = 0

                ' The discount rate is recomputed here because the rate fields were just reset.
                Diskontzinsberechnen()

                'Fg3:Reinertrag

                For i = 2 To 12
                    ' Row 1 and rows 5, 8 and 11 of fg3 are left untouched, row 12 becomes 100 in
                    ' every column, and the other rows from 2 to 11 become 0.
                    For z = 1 To 6
                        If Not (i = 5) And Not (i = 8) And Not (i = 11) And Not (i = 12) Then
                            fg3(i, z) = 0
                        ElseIf i = 12 Then
                            fg3(i, z) = 100
                        End If
                    Next
                Next

                'fg1:Erbschaftsteuer

                For i = 1 To 6
                    For z = 1 To 6
                        If i = 2 Then
                            ' Only rows 2 to 6 of fg1 get numeric defaults; row 1 is emptied.
                            fg1(i, z) = 26.375
                        ElseIf i = 3 Then
                            fg1(i, z) = 35
                        ElseIf i = 4 Then
                            fg1(i, z) = 5.5
                        ElseIf i = 5 Then
                            fg1(i, z) = 15
                        ElseIf i = 6 Then
                            fg1(i, z) = 400
                        Else
                            fg1(i, z) = ""
                        End If
                    Next
                Next


                'Fg2:Mietausfall

                For i = 1 To fg2.Rows.Count - 1
                    For z = 1 To 6
                        ' All rows of fg2 below the header are set to 0 in columns 1 to 6.
                        fg2(i, z) = 0
                    Next
                Next

                TTs.Text = ""

                TabC.SelectedIndex = 0

            Catch
                TTs.Text = fehlertext
                Beep()
            End Try
            Kaufjahrrechnen()
            fg1.Select(0, 0, 0, 0)
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the form back into EG using exactly the row layout that öffnen reads.
    ''' </summary>
    Private Sub Eingabedaten()
        Try


            ' Combo boxes are stored by SelectedIndex, which öffnen restores with CByte.
            EG(1, 2) = Kaufjahr.Value
            EG(2, 2) = Combo1.SelectedIndex
            EG(3, 2) = combo2.SelectedIndex
            EG(4, 2) = combo3.SelectedIndex
            EG(5, 2) = combo4.SelectedIndex
            EG(6, 2) = combo5.SelectedIndex
            EG(7, 2) = combo6.SelectedIndex

            EG(8, 2) = Jahre.Value
            EG(14, 2) = HBVortrag.Value
            EG(15, 2) = GewVerlustvortrag.Value
            EG(16, 2) = Köstverlustvortrag.Value
            EG(21, 2) = Zi1.Value
            EG(22, 2) = Zi2.Value
            EG(23, 2) = Zi3.Value
            EG(24, 2) = KapZinsP.Value
            EG(25, 2) = ZiR1.Value
            EG(26, 2) = ZiR2.Value
            EG(27, 2) = ZiR3.Value
            EG(28, 2) = ZiR4.Value
            EG(29, 2) = KapZinsR.Value

            'Reihe 2 -> Fg3:Reinertrag

            j = 29
            ' Each grid's selection is moved to cell 0,0 before its cells are read.
            fg3.Select(0, 0, 0, 0)
            For i = 1 To 12
                For z = 1 To 6
                    ' Unlike öffnen, empty cells are copied too, so EG mirrors the grid cell for
                    ' cell.
                    EG(j + i, z) = fg3(i, z)
                Next
            Next

            'Reihe 3 -> FG1: Schenkungssteuer

            j = 41
            fg1.Select(0, 0, 0, 0)
            For i = 1 To 6
                For z = 1 To 6
                    EG(j + i, z) = fg1(i, z)
                Next
            Next

            'Reihe 4 -> Fg2:Mietausfall

            j = 47
            fg2.Select(0, 0, 0, 0)
            For i = 1 To fg2.Rows.Count - 1
                For z = 1 To 6
                    EG(j + i, z) = fg2(i, z)
                Next
            Next

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the results in a modal Ergebnisse dialog, passing fg4, Planjahre and the chosen Combo1
    ''' index, and disposes the dialog once it closes.
    ''' </summary>
    Private Sub Ergebnisbildschirm()
        Try
            Dim wahl As New Ergebnisse

            ' The wait cursor covers the time Erganzeigen takes to fill the dialog and is reset
            ' after the dialog closes.
            Me.Cursor = Cursors.WaitCursor
            wahl.Erganzeigen(fg4, Planjahre, Combo1.SelectedIndex)
            wahl.ShowDialog()
            wahl.Dispose()
            Me.Cursor = Cursors.Default
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
#End Region

#Region "Daten Check"
    ''' <summary>
    ''' Turns emptied number fields into 0 so the checks and calculations that follow see a number.
    ''' </summary>
    Private Sub leeren()
        Try
            'beim Löschen der Daten FG1-FG4 oder DEV-Tabelle entstehen Leere Felder
            ' Nur die E10Tabelle hat Defaultwerte in diesem Feld

            If Kaufjahr.Text = "" Then Kaufjahr.Value = 0
            If HBVortrag.Text = "" Then HBVortrag.Value = 0
            If Köstverlustvortrag.Text = "" Then Köstverlustvortrag.Value = 0
            If GewVerlustvortrag.Text = "" Then GewVerlustvortrag.Value = 0
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the input in a fixed order and stops at the first failing value, setting mistake,
    ''' switching to the tab that holds it, focusing it and writing a message to TTs.
    ''' </summary>
    Private Sub Datcheck()
        Try

            leeren()
            ' mistake is reset here, so each check run starts clean.
            mistake = False
            TTs.Text = ""
            'Checken der Daten in der Eingabemaske

            'Kaufjahr
            If Kaufjahr.Text = "" Then Kaufjahr.Value = 0
            ' A purchase year before 2008 is rejected; the field is coloured and the remaining
            ' checks are skipped.
            If Kaufjahr.Value < 2008 Then
                Kaufjahr.BackColor = Color.FromArgb(255, 160, 122)
                mistake = True
                TTs.Text = "Das Programm berechnet Unternehmenswerte für Verkäufe ab 2008"
                TabC.SelectedIndex = 0
                Kaufjahr.Focus()
                Beep()
                Exit Sub
            Else
                Kaufjahr.BackColor = Color.Empty
            End If

            ' Check der Eingabedaten Fg1
            ' Checken ob die Prozentsätze der Ertragsteuersätze größer als 100% sind
            For i = 2 To 5
                ' Only columns 1 to combo2.SelectedIndex + 2 are checked: index 0 checks columns 1
                ' and 2, index 3 checks columns 1 to 5.
                For j = 1 To combo2.SelectedIndex + 2
                    ' Rows 2 to 5 of fg1 fail above 100, so a value of exactly 100 passes.
                    If fg1(i, j) > 100 Then
                        mistake = True
                        TabC.SelectedIndex = 1
                        fg1.Focus()
                        fg1.Select(i, j, i, j)
                        fg1.Styles.Focus.BackColor = Color.OrangeRed
                        TTs.Text = "Die Angaben in Prozent müssen kleiner als 100% sein"
                        Beep()
                        Exit Sub
                    End If
                Next
            Next
            ' The focus colour is set back to white once a grid passes, so a marker left by an
            ' earlier failing run disappears.
            fg1.Styles.Focus.BackColor = Color.White

            ' Checken ob die Hebesätze 1000% oder mehr betragen
            For i = 6 To 6
                For j = 1 To combo2.SelectedIndex + 2
                    ' Row 6 of fg1 fails at 1000 or more, so 999 passes.
                    If fg1(i, j) >= 1000 Then
                        mistake = True
                        TabC.SelectedIndex = 1
                        fg1.Focus()
                        fg1.Select(i, j, i, j)
                        fg1.Styles.Focus.BackColor = Color.OrangeRed
                        TTs.Text = "Hebesätze bewegen sich i.d.R. zwischen 200 und 500"
                        Beep()
                        Exit Sub
                    End If
                Next
            Next
            fg1.Styles.Focus.BackColor = Color.White


            ' Check Fg3:Reinertrag
            ' Checken ob die Prozentsätze größer als 100% sind
            For i = 12 To 12
                For j = 1 To combo2.SelectedIndex + 2
                    ' Only row 12 of fg3 is checked, with the same over-100 limit as fg1.
                    If fg3(i, j) > 100 Then
                        mistake = True
                        TabC.SelectedIndex = 2
                        fg3.Focus()
                        fg3.Select(i, j, i, j)
                        fg3.Styles.Focus.BackColor = Color.OrangeRed
                        TTs.Text = "Die Angaben in Prozent müssen kleiner als 100% sein"
                        Beep()
                        Exit Sub
                    End If
                Next
            Next
            fg3.Styles.Focus.BackColor = Color.White

        Catch
            ' A check that fails counts as a mistake, so Berechnen does not go on.
            mistake = True
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
#End Region

#Region "Klick-events und menus"

 ''' <summary>
 ''' Runs the whole calculation: check the input, in the non-full version overwrite some inputs,
 ''' compute the discount rate and HBErgebnis, then run the branch for the legal form chosen in
 ''' Combo1 and show the results.
 ''' </summary>
 Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            ' Selecting Combo1 first moves focus out of any grid cell or field still being edited
            ' before the checks read the values.
            Combo1.Select()

            ' Check der Eingabedaten
            Datcheck()

            'wenn mistake --> true  dann ist irgendein fehler aufgetreten
            If mistake Then Exit Sub


            ' Bei der Testversion muss auf einen Teil der Standarddaten zurückgegriffen werden.
            'Diese werden vor der Berechnung ab hier in die Grids eingesetzt

            If Not Vollversion Then
                ' In the non-full version fg1 rows 3 and 6 are set to 20 and 200 in all six
                ' columns, and Combo1 is forced to index 1, so the branch below always takes the
                ' second path.
                For z = 1 To 6
                    fg1(3, z) = 20
                    fg1(6, z) = 200
                Next
                Combo1.SelectedIndex = 1

                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & _
                         "Hebesatz = 200%" & Chr(13) & "Ertragsteuersatz = 20%" & Chr(13) & _
                         "Rechtsform = Einzelunternehmer/Personengesellschaft"
                ' The message only informs; its reply is not used.
                reply = MsgBox(prompt, 0, "OK")

            End If

            ' Berechnung des Diskontzinses

            Diskontzinsberechnen()

            'Berechnung des Wirtschaftssteuervortrages Hebesatz berechnen 

            HBErgebnis()

            ' Berechnung der Verkäuferkapitalgesellschaft
            If Combo1.SelectedIndex = 0 Then
                ' Index 0 takes the first branch; every other index, including the forced 1, takes
                ' the second.
                BildschirmKapGes()
                KapRechnen()
                Ergebnisbildschirm()
            Else
                BildschirmPersGes()
                PersRechnen()
                Ergebnisbildschirm()
            End If

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Ends the program, asking first if there are unsaved changes. Cancel keeps the program open,
    ''' No ends without saving, and Yes ends only if speichern did not set abbruch.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try

            If datenänderung Then
                Dim reply

                reply = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & _
                               "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
                If reply = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf reply = MsgBoxResult.No Then
                    End
                ElseIf reply = MsgBoxResult.Yes Then
                    speichern()
                    If abbruch Then Exit Sub
                    End
                End If
            Else
                End
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Opens HelpProvider1's help file directly: Mono's HelpProvider never opens it, and Mono
        ' sends the keystroke {F1} as the letter p.
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)

    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        ' The three menu edit commands act on the focused control by sending Home and then
        ' Shift+End, which selects from the start to the end of the current line, followed by the
        ' clipboard shortcut, so they always act on the whole line.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        ' Ctrl+V here replaces the whole selected line with the clipboard content.
        SendKeys.Send("^(V)")
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        ' Ctrl+X cuts the whole selected line to the clipboard.
        SendKeys.Send("^(X)")

    End Sub
#End Region

End Class
