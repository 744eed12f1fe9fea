' Checks registration data stored in the RTUGHI file under ApplicationData\FennoLio and sets the
' shared Vollversion flag. Seven records are read into Reg. Two derived checksums are compared in
' turn with stored records, then an update range is checked against Vers, then a composite check
' string. The first failed step clears Vollversion and returns, and any exception clears it too.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Module Vollverscheck


    Dim i As Integer
    Dim VersUpdateende As Integer
    Public prompt As String
    Public reply
    Public Pfad As String
    Public Zwert
    Public dat1 As DateTime
    Public dat2 As DateTime
    Public dat4 As DateTime

    Public Sub Vollversionscheck()
        Dim datpfad As String
        Dim codestate1 As String
        Dim codestate3 As String
        Dim codestate4 As String
        Dim pr As String
        Dim lwnr As String
        Dim versionrechte As String
        Dim updatezusatz As Integer
        Dim pruefwert As String

        Try ' versionscheck
            '------------------------------------------------
            '--------- Versionscheck für Vollversion --------
            '------------------------------------------------
            Vollversion = True

            datpfad = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
            datpfad = datpfad + "\RTUGHI"

            ' Modulcheck also uses file number 1, so it is closed first and FileOpen cannot run
            ' into a number that is still in use.
            FileClose(1)
            FileOpen(1, datpfad, OpenMode.Random)
            FileGetObject(1, Reg(1), 1)
            FileGetObject(1, Reg(2), 2)
            FileGetObject(1, Reg(3), 3)
            FileGetObject(1, Reg(4), 4)
            FileGetObject(1, Reg(5), 5)
            FileGetObject(1, Reg(6), 6)
            FileGetObject(1, Reg(7), 7)
            FileClose(1)

            ' Stored values below 212 get an update allowance of 10, others get 4. The sum later
            ' bounds the version that may be run.
            If Val(Str(Reg(5))) < 212 Then
                updatezusatz = 10
            Else
                updatezusatz = 4
            End If


            ' codestate1 is 2*(length+7) plus the character codes of Reg(1), minus 27, raised to
            ' at least 10 and padded to four digits. For example, "AB" gives 18+65+66-27 = 122,
            ' which pads to 1220.
            codestate1 = 2 * (Len(Reg(1)) + 7)

            For i = 1 To Len(Reg(1))
                codestate1 = codestate1 + Asc(Mid(Reg(1), i, 1))
            Next

            codestate1 = codestate1 - 27

            If codestate1 < 10 Then
                codestate1 = 10
            End If

            lwnr = 4 - Len(codestate1)

            If lwnr > 0 Then
                codestate1 = codestate1 * (10 ^ lwnr)
            End If

            If Val(Str(Reg(3))) <> codestate1 Then
                Vollversion = False
                Exit Sub
            End If

            ' codestate3 starts from 3*(length+89), adds each character code of Reg(2) weighted by
            ' its position, adds 457, is raised to at least 100 and is padded to five digits. For
            ' example, "A" gives 270+65+457 = 792, which pads to 79200.
            codestate3 = 3 * (Len(Reg(2)) + 89)

            For i = 1 To Len(Reg(2))
                codestate3 = codestate3 + i * Asc(Mid(Reg(2), i, 1))
            Next


            codestate3 = codestate3 + 457

            If codestate3 < 100 Then
                codestate3 = 100
            End If

            lwnr = 5 - Len(codestate3)

            If lwnr > 0 Then
                codestate3 = codestate3 * (10 ^ lwnr)
            End If

            If Val(Str(Reg(4))) <> codestate3 Then
                Vollversion = False
                Exit Sub
            End If


            versionrechte = Len(Reg(3))

            lwnr = 3 - Len(versionrechte)

            If lwnr > 0 Then
                versionrechte = versionrechte * (10 ^ lwnr)
            End If

            ' If the running Vers is above the stored version plus the allowance, the user is told
            ' and Vollversion stays False.
            VersUpdateende = Val(Str(Reg(5))) + updatezusatz


            If VersUpdateende < Vers Then
                prompt = "Sie arbeiten mit der Version " & Str(Vers) & "  . Sie haben nur ein Nutzungsrecht bis zur Version " & Str(VersUpdateende) & " .Daher ist eine Nutzung dieser neueren Version nicht mehr möglich. Das Programm wechselt in den Testmodus. Sie können aber eine aktuelle Version des Programms erwerben. Betätigen Sie dazu den Bestell-Button auf der Startbildschirmseite."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Vollversion = False
                Exit Sub
            End If

            codestate4 = ""

            ' Each of the first five characters of Reg(6) is used as a digit and shifted by 66+2i
            ' into a character, so digit 3 at position 1 gives Chr(71). The next loop shifts each
            ' character by i again, giving Chr(72).
            For i = 1 To 5 Step 1
                pr = 66 + (i * 2) + Mid(Reg(6), i, 1)
                pr = Chr(pr)
                codestate4 = codestate4 & pr
            Next


            pr = ""

            For i = 1 To 5 Step 1
                lwnr = Asc(Mid(codestate4, i, 1)) + i
                pr = pr & Chr(lwnr)
            Next

            ' Str puts a leading space before a positive number, so the second character of
            ' Str(codestate1) is its first digit. The third character of Str(codestate3) is
            ' likewise its second digit. The result must equal Reg(7) after trimming.
            pruefwert = Mid(Str(codestate1), 2, 1)

            pruefwert = pruefwert & pr

            pruefwert = pruefwert & Mid(Str(codestate3), 3, 1)

            pruefwert = pruefwert & Mid(Reg(5), 3, 1)

            If Trim(pruefwert) <> Trim(Reg(7)) Then
                Vollversion = False
            End If
            Exit Sub

        Catch
            ' Any failure, such as a missing file, leaves the flag False and closes file number 1
            ' so that later opens on that number succeed.
            Vollversion = False
            FileClose(1)
        End Try
    End Sub

End Module
