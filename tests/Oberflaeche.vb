Imports System.Globalization
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Drives the program's windows as a user does: shows Form1, types into its controls and answers
''' the modal windows that the program opens.
''' </summary>
Module Oberflaeche

    ''' <summary>Lets the windows handle their messages for the given time.</summary>
    Sub Warten(ByVal ms As Integer)
        Dim ende As Date = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Date.Now < ende
    End Sub

    ''' <summary>Shows a new Form1 in the culture de-DE, its Load run to the end.</summary>
    Function Form1Zeigen() As ErtragswertverfahrenDetail.Form1
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Dim f As New ErtragswertverfahrenDetail.Form1
        f.Show()
        f.Activate()
        Warten(300)
        Return f
    End Function

    ''' <summary>Each character arrives at the control as a key press.</summary>
    Sub Tippen(ByVal c As Control, ByVal text As String)
        Dim onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each ch As Char In text
            onKeyPress.Invoke(c, New Object() {New KeyPressEventArgs(ch)})
        Next
    End Sub

    ''' <summary>The key arrives at the control as a key press (KeyDown).</summary>
    Sub Taste(ByVal c As Control, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Opens the box's tab, enters the text into the box and leaves it for the next
    ''' control.</summary>
    Sub Eingeben(ByVal box As TextBox, ByVal text As String, ByVal weiter As Control)
        Dim seite As Control = box.Parent
        While Not TypeOf seite Is TabPage
            seite = seite.Parent
        End While
        DirectCast(seite.Parent, TabControl).SelectedTab = DirectCast(seite, TabPage)
        box.Focus()
        Warten(50)
        box.Text = text
        weiter.Focus()
        Warten(50)
    End Sub

    ''' <summary>Clicks the button of the form that shows the text.</summary>
    Sub Klicken(ByVal f As Form, ByVal text As String)
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then
                DirectCast(c, Button).PerformClick()
                Return
            End If
        Next
        Throw New InvalidOperationException("Kein Knopf " & text & " in " & f.Text)
    End Sub

    ''' <summary>The text of Mono's message box.</summary>
    Function Meldungstext(ByVal m As Form) As String
        Return CStr(m.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(m))
    End Function

    ''' <summary>Answers Mono's file dialog: the path as file name, then Save or Open.</summary>
    Sub DateiWaehlen(ByVal dialog As Form, ByVal pfad As String)
        Dim boxes As New List(Of ComboBox)
        For Each c As Control In dialog.Controls
            If TypeOf c Is ComboBox Then boxes.Add(DirectCast(c, ComboBox))
        Next
        boxes(1).Text = pfad
        Klicken(dialog, If(dialog.Text = "Save As", "Save", "Open"))
    End Sub

    ''' <summary>
    ''' Berechnen as a user runs it in trial mode: confirms the trial message, hands the Ergebnisse
    ''' window to the step and further windows to the further steps; returns the trial message.
    ''' </summary>
    Function BerechnenLassen(ByVal f As ErtragswertverfahrenDetail.Form1, ByVal ergebnisse As Action(Of ErtragswertverfahrenDetail.Ergebnisse), ByVal ParamArray weitere() As Action(Of Form)) As String
        Dim meldung As String = ""
        Dim schritte As New List(Of Action(Of Form)) From {
            Sub(m)
                meldung = Meldungstext(m)
                Klicken(m, "OK")
            End Sub,
            Sub(e) ergebnisse(DirectCast(e, ErtragswertverfahrenDetail.Ergebnisse))}
        schritte.AddRange(weitere)
        Using New Antworten(schritte.ToArray())
            f.Berechnen.PerformClick()
        End Using
        Return meldung
    End Function

    ''' <summary>
    ''' Stand-ins for the desktop's opener (xdg-open) and the help viewer, first on the PATH: both
    ''' write what they are handed into the log file that is returned.
    ''' </summary>
    Function OeffnerAufzeichnen() As String
        Dim ordner As String = Path.Combine(Path.GetTempPath(), "oeffner-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        Dim log As String = Path.Combine(ordner, "geoeffnet.log")
        Dim skript As String = Path.Combine(ordner, "xdg-open")
        File.WriteAllText(skript, "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & log & "'" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x " & skript) With {.UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", ordner & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", skript)
        Return log
    End Function

    ''' <summary>What the recording opener was handed, once it was started.</summary>
    Function Geoeffnet(ByVal log As String) As String
        Dim ende As Date = Date.Now.AddSeconds(10)
        While Not File.Exists(log) AndAlso Date.Now < ende
            Warten(50)
        End While
        Return If(File.Exists(log), File.ReadAllText(log).Trim(), "")
    End Function

    ''' <summary>
    ''' Answers the modal windows that open while it is in use, one step each, in order. A window
    ''' that opens with no step left is closed and reported as a failure at Dispose.
    ''' </summary>
    Class Antworten
        Implements IDisposable

        Private ReadOnly _schritte As Queue(Of Action(Of Form))
        Private ReadOnly _erledigt As New HashSet(Of Form)
        Private ReadOnly _uhr As New System.Windows.Forms.Timer With {.Interval = 100}
        Private _fehler As Exception

        Sub New(ByVal ParamArray schritte() As Action(Of Form))
            _schritte = New Queue(Of Action(Of Form))(schritte)
            AddHandler _uhr.Tick, AddressOf Pruefen
            _uhr.Start()
        End Sub

        Private Sub Pruefen(ByVal sender As Object, ByVal e As EventArgs)
            Dim offen As New List(Of Form)
            For Each f As Form In Application.OpenForms
                If f.Modal AndAlso f.Visible AndAlso Not _erledigt.Contains(f) Then offen.Add(f)
            Next
            If offen.Count = 0 Then Return
            Dim fenster As Form = offen(offen.Count - 1)
            _erledigt.Add(fenster)
            Try
                If _schritte.Count = 0 Then Throw New InvalidOperationException("Unerwartetes Fenster: " & fenster.Text)
                _schritte.Dequeue()(fenster)
            Catch ex As Exception
                If _fehler Is Nothing Then _fehler = ex
                fenster.Close()
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _uhr.Dispose()
            If _fehler IsNot Nothing Then Throw New InvalidOperationException(_fehler.Message, _fehler)
            If _schritte.Count > 0 Then Throw New InvalidOperationException(_schritte.Count & " erwartete Fenster kamen nicht")
        End Sub
    End Class
End Module
