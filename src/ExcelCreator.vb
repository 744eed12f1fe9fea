' Exports a flex grid to an Excel file chosen by the user and passes the saved path to
' MitStandardprogrammÖffnen, keeping the save dialog on the instance between calls.
Imports C1.Win.C1FlexGrid
Public Class ExcelCreator
    Private Speicherdialog As New SaveFileDialog
    Dim dateiname As String = ""
    Sub New()

    End Sub

    Sub excelExport(ByVal fgE As C1FlexGrid)
        ' Fixed rows and columns become ordinary ones for the export, and this change stays on the
        ' caller's grid after return.
        fgE.Rows.Fixed = 0
        fgE.Cols.Fixed = 0
        Try
            Speicherdialog.Filter = "(*.XLS)|*.XLS"
            If Speicherdialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                fgE.SaveGrid(Speicherdialog.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                dateiname = Speicherdialog.FileName
                MitStandardprogrammÖffnen(dateiname)
            End If
        Catch
            MsgBox("Fehler beim Excelexport: Vermutlich müssen Sie die Anzahl der Jahre bei der Berechnung verringern, da zuviel Spalten vorhanden sind.", MsgBoxStyle.OkOnly)
            Exit Sub
        End Try


    End Sub

End Class
