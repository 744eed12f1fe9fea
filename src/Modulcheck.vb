''' <summary>
''' Sets the public Version flag from the first record of the M1MC file under
''' ApplicationData\FennoLio: True only when it equals a fixed string, False on a mismatch or any
''' error.
''' </summary>
Module Modulcheck

    Public Version = True

    Public Sub modcheck()
        Dim appdatapath As String
        Dim datpfad As String
        Dim textBoxText As String
        Try
            textBoxText = "1"
            appdatapath = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
            datpfad = appdatapath + "\M1MC"


            FileClose(1)
            FileOpen(1, datpfad, OpenMode.Random)
            FileGetObject(1, textBoxText, 1)
            FileClose(1)

            If textBoxText = "BCTFW8GR7" Then
                Version = True
            Else : Version = False
            End If

        Catch : Version = False
            FileClose(1)
        End Try
    End Sub
End Module
