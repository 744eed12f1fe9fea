' Exports a flex grid to an .xls file, then reloads that file with C1Excel to freeze the top row
' and set the page layout. It saves the file again and opens it in the default program. The grid's
' fixed rows and columns are cleared for the export and set to one again at the end.
Imports C1.C1Excel

Module ExcelExport1

    Public Sub Excel_Export(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Speicherort As String, ByVal Querformat As Boolean)
        Dim fehler As Boolean
        Dim ZaehlerExcelSpeicherfehler As Integer
        Dim book As New C1XLBook()

        fg.Rows.Fixed = 0
        fg.Cols.Fixed = 0

        ' The .xls format holds at most 256 columns. This cuts the extra columns from the grid
        ' itself, not only from the file.
        If fg.Cols.Count > 256 Then fg.Cols.Count = 256

' A save that fails on a file already there (open elsewhere) retries under Excel_Speicherort with
' suffix _1, _2 and so on; any other failure goes to the caller.
tag:    Try
            fehler = False
            fg.SaveExcel(Speicherort + ".xls", CType(16, C1.Win.C1FlexGrid.FileFlags))
        Catch ex As Exception When IO.File.Exists(Speicherort + ".xls")
            fehler = True
            ZaehlerExcelSpeicherfehler += 1
            Speicherort = Excel_Speicherort + "_" + CStr(ZaehlerExcelSpeicherfehler)
        End Try

        If fehler = True Then GoTo tag

        ' After a retry, Speicherort holds the suffixed path, so the file reloaded here is the one
        ' that was actually written.
        book.Load(Speicherort + ".xls")
        Dim sheet As XLSheet = book.Sheets(0)
        sheet.Rows.Frozen = 1 ' Einfrieren Spaltenkopf

        Dim ps As XLPrintSettings = sheet.PrintSettings

        If Querformat = True Then
            ps.Landscape = True
        Else
            ps.Landscape = False
        End If

        ps.MarginTop = 1
        ps.MarginBottom = 0.2
        ps.Header = Kopfzeile
        ps.Footer = Fußzeile
        ps.MarginHeader = 0.3
        ps.MarginFooter = 0.1
        book.Save(Speicherort + ".xls")
        MitStandardprogrammÖffnen(Speicherort + ".xls")

        fg.Rows.Fixed = 1
        fg.Cols.Fixed = 1

    End Sub
End Module
