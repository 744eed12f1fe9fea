' Restricts typing in the three C1FlexGrid tables fg1, fg2 and fg3 to numbers in chosen rows, and
' up to column maxspalte in fg2 and fg3. It also fills the column after the last plan year from
' the earlier years according to combo4. Typed text of the cell being edited is mirrored in the
' shared string inhalt through zahl, so the comma and minus checks can see it; leaving a cell or a
' grid empties it again. Choosing the plan-year count in combo2 sets Planjahre, recomputes the
' follow-up columns, sets maxspalte, resizes the grids and relabels the columns with years counted
' from Kaufjahr. Every handler with a Try block reports failures by showing fehlertext in TTs and
' beeping.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Undo works by sending End and then Backspace to the focused control, so it only removes the
    ''' last character there; nothing earlier is restored.
    ''' </summary>
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        SendKeys.Send("{end}")
        SendKeys.Send("{Backspace}")
    End Sub

    Private Sub combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo2.SelectedIndexChanged
        Try
            ' Index 0 means one plan year, so index 4 gives Planjahre = 5.
            Planjahre = combo2.SelectedIndex + 1
            ' Berechnungen der Rentephase
            PlandatenRentephaseberechnen()
            SteuerdatenRentephaseberechnen()
            ' Must run after Planjahre is set, because maxspalte is derived from it.
            maximalespalte()
            ' Laufvariable z erhält den in der Combobox ausgewählten Index
            z = combo2.SelectedIndex
            ' Columns 1 to Planjahre + 1 stay visible; with index 4 these are columns 1 to 6, the
            ' sixth being the follow-up column.
            For i = 1 To z + 2
                fg1.Cols(i).Width = 110
                fg2.Cols(i).Width = 110
                fg3.Cols(i).Width = 110
            Next i
            ' Unused columns are hidden by zero width rather than removed, so their cell values
            ' and captions are kept.
            For i = z + 3 To fg1.Cols.Count - 1
                fg1.Cols(i).Width = 0
                fg2.Cols(i).Width = 0
                fg3.Cols(i).Width = 0
            Next i
            ' With 5 plan years each grid becomes 6 * 110 + 225 = 885 pixels wide.
            fg1.Width = ((z + 2) * 110 + 225)
            fg2.Width = ((z + 2) * 110 + 225)
            fg3.Width = ((z + 2) * 110 + 225)
            ' Captions are renewed because the " ff." column moves with the number of plan years.
            Kaufjahrrechnen()
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Writes consecutive year numbers into the captions of every data column of fg1 and copies
    ''' each caption to fg2 and fg3.
    ''' </summary>
    Private Sub Kaufjahrrechnen()
        Try
            ' An empty field is set to 0, so the captions start at year 0 instead of failing.
            If Kaufjahr.Text = "" Then Kaufjahr.Value = 0
            ' Jahre 10 bis 40 gleichwohl werden nur die ausgeblendet, die niedriger
            ' sind als 1 + combo2.selectedindex = Planjahr valide sind
            For i = 1 To fg1.Cols.Count - 1
                ' With Kaufjahr K, column 1 gets K, column 2 gets K + 1, and so on across all
                ' columns, including the hidden ones.
                fg1.Cols(i).Caption = Kaufjahr.Value + i - 1
                ' Column SelectedIndex + 2 is the follow-up column; Str puts a leading space
                ' before positive numbers, so it reads like " K+5 ff." for five plan years.
                If i = combo2.SelectedIndex + 2 Then fg1.Cols(i).Caption = Str(Val(Kaufjahr.Text) + i - 1) & " ff."
                fg2.Cols(i).Caption = fg1.Cols(i).Caption
                fg3.Cols(i).Caption = fg1.Cols(i).Caption
            Next i
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub Kaufjahr_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kaufjahr.LostFocus
        Kaufjahrrechnen()
    End Sub

    ''' <summary>
    ''' Same labelling as Kaufjahrrechnen, but it reads Val(Kaufjahr.Text) for every column; the
    ''' LostFocus handler sets the captions again once editing ends.
    ''' </summary>
    Private Sub Kaufjahr_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Kaufjahr.KeyPress
        Try
            If Kaufjahr.Text = "" Then Kaufjahr.Value = 0
            ' Jahre 10 bis 40 gleichwohl werden nur die ausgeblendet, die niedriger
            ' sind als 1 + combo2.selectedindex = Planjahr valide sind
            For i = 1 To fg1.Cols.Count - 1
                fg1.Cols(i).Caption = Val(Kaufjahr.Text) + i - 1
                If i = combo2.SelectedIndex + 2 Then fg1.Cols(i).Caption = Str(Val(Kaufjahr.Text) + i - 1) & " ff."
                fg2.Cols(i).Caption = fg1.Cols(i).Caption
                fg3.Cols(i).Caption = fg1.Cols(i).Caption
            Next i
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    Private Sub fg1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg1.KeyDown
        Try
            ' Delete resets the cell to 0 only in rows 2 to 6, the same rows fg1_KeyPressEdit lets
            ' the user type into.
            If e.KeyCode = Keys.Delete AndAlso (fg1.Row = 2 Or fg1.Row = 3 Or fg1.Row = 4 Or fg1.Row = 5 Or fg1.Row = 6) Then
                fg1(fg1.Row, fg1.Col) = 0
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub fg1_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg1.LostFocus
        ' KeyPreview is off while a grid has focus and back on once it leaves, so the form does
        ' not see keystrokes before the grid.
        KeyPreview = True
        ' Emptying inhalt makes the next edited cell start its comma check from scratch.
        inhalt = ""
    End Sub

    Private Sub fg1_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg1.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Filters each keystroke while an fg1 cell is being edited: rows 2 to 6 accept digits, comma,
    ''' Delete (127) and Backspace (8), and every other row refuses all keys. Accepted keys are
    ''' passed to zahl so inhalt follows the cell text.
    ''' </summary>
    Public Sub fg1_KeyPressEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg1.KeyPressEdit
        Try
            Dim k As Integer
            fg1.Styles.Focus.BackColor = Color.White
            If e.Row = 2 Or e.Row = 3 Or e.Row = 4 Or e.Row = 5 Or e.Row = 6 Then
                If e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then

                    ' A comma is refused as the first character and when inhalt already has one,
                    ' so "12," passes but ",5" and "1,2," do not.
                    If e.KeyChar = ","c Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If

                        For k = 0 To Len(inhalt) - 1
                            If inhalt.Substring(k, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If

                        Next k
                    End If
                Else
                    ' Setting Handled alone is enough to keep the character out of the cell.
                    e.Handled = True
                    Exit Sub
                End If
            Else
                e.Handled = True
                e.KeyChar = ""
                Exit Sub
            End If
            ' An accepted key marks the data as changed and resets UWert to "--".
            datenänderung = True
            ' The form's inhalt is passed ByRef, so zahl updates it in place.
            zahl(inhalt, e.KeyChar)
            UWert.Text = "--"
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Each cell starts with an empty inhalt, so its comma check only sees its own text.
    ''' </summary>
    Private Sub fg1_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg1.LeaveCell
        inhalt = ""
    End Sub
    Private Sub fg2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg2.KeyDown
        Try
            ' Delete zeroes any non-header cell up to maxspalte; columns beyond it are computed by
            ' PlandatenRentephaseberechnen.
            If e.KeyCode = Keys.Delete And fg2.Col <= maxspalte AndAlso fg2.Row > 0 Then
                fg2(fg2.Row, fg2.Col) = 0
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub fg2_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg2.LostFocus
        KeyPreview = True
        inhalt = ""
    End Sub

    Private Sub fg2_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg2.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Editable cells lie in columns up to maxspalte. Row 2 takes digits, comma, Delete, Backspace
    ''' and a leading minus; the other rows take the same keys without the minus but with the comma
    ''' check. Keys in columns beyond maxspalte are refused, and TTs is highlighted with a note
    ''' showing the combo4 choice shown under Label6.
    ''' </summary>
    Public Sub fg2_KeyPressEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg2.KeyPressEdit
        Try
            Dim k As Integer
            If e.Row >= 0 And e.Row <> 2 And e.Col <= maxspalte Then
                If e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then

                    If e.KeyChar = ","c Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If

                        For k = 0 To Len(inhalt) - 1
                            If inhalt.Substring(k, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If

                        Next k
                    End If
                Else
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf e.Row = 2 And e.Col <= maxspalte Then
                If e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Or e.KeyChar = "-" Then
                    ' A minus passes only while inhalt is still empty, so "-5" is allowed but "5-"
                    ' is not.
                    If e.KeyChar = "-" Then
                        If Len(inhalt) <> 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If

                        For k = 0 To Len(inhalt) - 1
                            If inhalt.Substring(k, 1) = "-" Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If

                        Next k
                    End If
                Else
                    e.Handled = True
                    Exit Sub
                End If
            Else
                e.Handled = True
                e.KeyChar = ""
                ' The highlight and message stay until fg2_Aftercolrow clears them when the cursor
                ' returns to an editable column.
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Zellen werden berechnet. Sie haben unter ´Grunddaten´ gewählt: " & Label6.Text & "=" & combo4.Text
                Exit Sub

            End If
            datenänderung = True
            zahl(inhalt, e.KeyChar)
            UWert.Text = "--"
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub fg2_Aftercolrow(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg2.AfterRowColChange
        ' With combo4 at index 0 no follow-up column is computed, so there is no message to clear.
        If combo4.SelectedIndex > 0 Then
            If fg2.Col <= maxspalte Then
                TTs.Text = ""
                TTs.BackColor = System.Drawing.Color.Empty
            End If
        End If

    End Sub
    Private Sub fg2_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg2.LeaveCell
        inhalt = ""
        ' Recomputing on every cell leave carries edits in the plan years straight into the
        ' follow-up column.
        PlandatenRentephaseberechnen()
    End Sub
    ''' <summary>
    ''' Fills column Planjahre + 1 of fg2 rows 1 to 12 from columns 1 to Planjahre. Index 1 copies
    ''' the last year, index 2 takes the plain mean and index 3 a mean weighted by year number.
    ''' Index 0 leaves the column alone; maximalespalte then keeps it editable.
    ''' </summary>
    Private Sub PlandatenRentephaseberechnen()
        Try
            If combo4.SelectedIndex = 1 Then
                For i = 1 To 12
                    fg2(i, Planjahre + 1) = fg2(i, Planjahre)
                Next i
            ElseIf combo4.SelectedIndex = 2 Then
                For i = 1 To 12
                    hi1 = 0
                    hi2 = 0
                    ' z is a shared field, but the combo2 handler sets it again after this runs,
                    ' so using it as a loop counter here does not disturb that handler.
                    For z = 1 To Planjahre
                        hi1 = hi1 + fg2(i, z)
                    Next z
                    ' Values 10, 20, 30 over three years give 60 / 3 = 20.
                    fg2(i, Planjahre + 1) = hi1 / Planjahre
                Next i
            ElseIf combo4.SelectedIndex = 3 Then
                For i = 1 To 12
                    hi1 = 0
                    hi2 = 0
                    For z = 1 To Planjahre
                        hi1 = hi1 + fg2(i, z) * z

                        hi2 = hi2 + z
                    Next z
                    ' The same values give (10*1 + 20*2 + 30*3) / (1 + 2 + 3) = 140 / 6 ≈ 23.33,
                    ' so later years count more.
                    fg2(i, Planjahre + 1) = hi1 / hi2
                Next i
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same three rules to fg3, but to rows 2 to 12 without rows 5, 8 and 11.
    ''' </summary>
    Private Sub SteuerdatenRentephaseberechnen()
        Try
            If combo4.SelectedIndex = 1 Then
                For i = 2 To 12
                    ' Raising the counter inside the loop skips a row: at 5 the body works on row
                    ' 6 and Next continues at 7, likewise 8 → 9 and 11 → 12, after which the loop
                    ' ends at 13.
                    If i = 5 Or i = 8 Or i = 11 Then i = i + 1
                    fg3(i, Planjahre + 1) = fg3(i, Planjahre)
                Next i
            ElseIf combo4.SelectedIndex = 2 Then
                For i = 2 To 12
                    If i = 5 Or i = 8 Or i = 11 Then i = i + 1
                    hi1 = 0
                    hi2 = 0
                    For z = 1 To Planjahre
                        hi1 = hi1 + fg3(i, z)
                    Next z
                    fg3(i, Planjahre + 1) = hi1 / Planjahre
                Next i
            ElseIf combo4.SelectedIndex = 3 Then
                For i = 2 To 12
                    If i = 5 Or i = 8 Or i = 11 Then i = i + 1
                    hi1 = 0
                    hi2 = 0
                    For z = 1 To Planjahre
                        hi1 = hi1 + fg3(i, z) * z

                        hi2 = hi2 + z
                    Next z
                    fg3(i, Planjahre + 1) = hi1 / hi2
                Next i
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    Private Sub fg3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg3.KeyDown
        Try
            ' Delete zeroes only rows 2, 3, 4, 6, 7, 9, 10 and 12 within maxspalte; row 8's
            ' caption is set in Combo1_SelectedIndexChanged.
            If e.KeyCode = Keys.Delete And fg3.Col <= maxspalte Then
                If fg3.Row = 2 Or fg3.Row = 3 Or fg3.Row = 4 Or fg3.Row = 6 Or fg3.Row = 7 _
                  Or fg3.Row = 9 Or fg3.Row = 10 Or fg3.Row = 12 Then
                    fg3(fg3.Row, fg3.Col) = 0
                End If
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub fg3_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg3.LostFocus
        KeyPreview = True
        inhalt = ""
    End Sub

    Private Sub fg3_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg3.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Rows 2, 3, 6, 7, 9, 10 and 12 take digits and at most one comma, never as the first
    ''' character. Row 4 may also start with a minus. Any other row or column beyond maxspalte
    ''' refuses every key, with no message in TTs, unlike fg2.
    ''' </summary>
    Public Sub fg3_KeyPressEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg3.KeyPressEdit
        Try
            Dim k As Integer
            fg3.Styles.Focus.BackColor = Color.White
            If (e.Row = 2 Or e.Row = 3 Or e.Row = 6 Or e.Row = 7 Or e.Row = 9 Or e.Row = 10 Or e.Row = 12) And e.Col <= maxspalte Then
                If e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then

                    If e.Col <= maxspalte Then
                        If e.KeyChar = ","c Then
                            If Len(inhalt) = 0 Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If

                            For k = 0 To Len(inhalt) - 1
                                If inhalt.Substring(k, 1) = "," Then
                                    e.Handled = True
                                    e.KeyChar = ""
                                    Exit Sub
                                End If

                            Next k
                        End If
                    End If
                Else
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf e.Row = 4 And e.Col <= maxspalte Then
                If e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Or e.KeyChar = "-" Then
                    ' As in fg2 row 2, a minus only passes as the first character of the cell.
                    If e.KeyChar = "-" Then
                        If Len(inhalt) <> 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If

                        For k = 0 To Len(inhalt) - 1
                            If inhalt.Substring(k, 1) = "-" Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If

                        Next k
                    End If
                Else
                    e.Handled = True
                    Exit Sub
                End If
            Else
                e.Handled = True
                e.KeyChar = ""
                Exit Sub
            End If
            datenänderung = True
            zahl(inhalt, e.KeyChar)
            UWert.Text = "--"
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    Private Sub fg3_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg3.LeaveCell
        inhalt = ""
        ' Recomputes fg3's follow-up column after each cell leave so it follows the edited years.
        SteuerdatenRentephaseberechnen()
    End Sub
    ''' <summary>
    ''' Keeps inhalt equal to the cell text: Backspace (code 8) drops the last character if there is
    ''' one, and any other accepted key, including Delete (127), is appended. For example "12" plus
    ''' "," gives "12,", and then Backspace gives "12" again.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        Try
            If Asc(e) = 8 Then
                If Len(inhalt) > 0 Then
                    inhalt = inhalt.Substring(0, Len(inhalt) - 1)
                End If
            Else
                inhalt = inhalt + e
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    Private Sub tabc_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabC.Click
        Try
            ' Selecting cell 0,0 in each of the four grids clears any previous selection when the
            ' tab control is clicked.
            fg1.Select(0, 0, 0, 0)
            fg2.Select(0, 0, 0, 0)
            fg3.Select(0, 0, 0, 0)
            fg4.Select(0, 0, 0, 0)
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    ''' <summary>
    ''' With combo4 at index 0 the follow-up column is typed by hand, so it stays editable and
    ''' maxspalte is Planjahre + 1; otherwise it is computed and maxspalte is Planjahre.
    ''' </summary>
    Private Sub maximalespalte()
        If combo4.SelectedIndex = 0 Then
            maxspalte = Planjahre + 1
        Else
            maxspalte = Planjahre
        End If
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            ' Index 0 shows fg1 rows 2, 4 and 5 and hides row 3 (height 125); any other index
            ' shows only row 3 of these (height 85). Row 6 keeps its height either way.
            If Combo1.SelectedIndex = 0 Then
                fg1.Rows(2).Height = 20
                fg1.Rows(3).Height = 0
                fg1.Rows(4).Height = 20
                fg1.Rows(5).Height = 20
                fg1.Height = 125
                ' Column 0 holds the row captions, so rows 8 to 10 of fg3 are relabelled to match
                ' the Combo1 choice.
                fg3(8, 0) = "Kapitalerhöhungen/-Herabsetzungen"
                fg3(9, 0) = "Kapitalerhöhung gegen Einlage"
                fg3(10, 0) = "Effektive Kapitalherabsetzung"
            Else
                fg1.Rows(2).Height = 0
                fg1.Rows(3).Height = 20
                fg1.Rows(4).Height = 0
                fg1.Rows(5).Height = 0
                fg1.Height = 85
                fg3(8, 0) = "Veränderungen Kapitalkonten"
                fg3(9, 0) = "Erhöhung der Kapitalkonten"
                fg3(10, 0) = "Verminderung der Kapitalkonten"
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub


End Class
