Imports System.Reflection
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung
Imports Dorrinex.StandIn

''' <summary>
''' The child process of a test: runs one scenario (a Shared Sub of a test class, named in the
''' first argument) and logs every window the program shows. Handlers registered with Bei answer
''' the windows whose title they name; messages and plain stand-in dialogs are confirmed.
''' </summary>
Public Module Kind

    Private ReadOnly _gesehen As New HashSet(Of Form)
    Private ReadOnly _handler As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private _imTray As Action(Of NotifyIcon)
    ''' <summary>Handlers whose window is still loading (Load may pump messages with DoEvents).</summary>
    Private ReadOnly _bereit As New List(Of Action)
    Private WithEvents _uhr As New Timer With {.Interval = 50}

    ''' <summary>Answers for the next Ja/Nein messages, by button name; empty: the default button.</summary>
    Public ReadOnly Antworten As New Queue(Of String)

    Public Sub Main(args As String())
        Dim i = args(0).LastIndexOf("."c)
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        _uhr.Start()
        Try
            GetType(Kind).Assembly.GetType(args(0).Substring(0, i)).GetMethod(args(0).Substring(i + 1)).Invoke(Nothing, Nothing)
            Melde("SZENARIO-ENDE")
            Environment.Exit(0)
        Catch ex As Exception
            Abbruch(ex)
        End Try
    End Sub

    ''' <summary>Ends the child on a scenario's or handler's error.</summary>
    Private Sub Abbruch(ex As Exception)
        Melde("FEHLER: " & ex.ToString())
        Environment.Exit(1)
    End Sub

    Public Sub Melde(zeile As String)
        Console.WriteLine(zeile)
        Console.Out.Flush()
    End Sub

    ''' <summary>Runs the action once on the next window whose title starts with the text.</summary>
    Public Sub Bei(titel As String, aktion As Action(Of Form))
        _handler.Add(New KeyValuePair(Of String, Action(Of Form))(titel, aktion))
    End Sub

    ''' <summary>Runs the action once the program runs as a tray program, on its tray icon.</summary>
    Public Sub ImTray(aktion As Action(Of NotifyIcon))
        _imTray = aktion
    End Sub

    ''' <summary>The ApplicationContext that Application.Run runs (read from Mono's Windows Forms).</summary>
    Public Function Kontext() As ApplicationContext
        Dim thread = GetType(Application).GetNestedType("MWFThread", BindingFlags.NonPublic)
        Dim threads = CType(thread.GetField("threads", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), Hashtable)
        Return threads.Values.Cast(Of Object)().Select(Function(t) CType(Privat(t, "context"), ApplicationContext)).FirstOrDefault(Function(c) c IsNot Nothing)
    End Function

    ''' <summary>Clicks the entry of the tray icon's menu.</summary>
    Public Sub TrayKlick(icon As NotifyIcon, eintrag As String)
        icon.ContextMenuStrip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = eintrag).PerformClick()
    End Sub

    Private Sub Uhr_Tick(sender As Object, e As EventArgs) Handles _uhr.Tick
        Try
            If Not New StackTrace().GetFrames().Any(Function(r) r.GetMethod().Name = "OnLoad") Then
                _bereit.ForEach(AddressOf Spaeter)
                _bereit.Clear()
            End If
            Dim kontext = If(_imTray Is Nothing, Nothing, Kind.Kontext())
            Dim icon = If(kontext Is Nothing, Nothing, kontext.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                Where(Function(f) f.FieldType Is GetType(NotifyIcon)).Select(Function(f) CType(f.GetValue(kontext), NotifyIcon)).FirstOrDefault())
            If icon IsNot Nothing Then
                Dim aktion = _imTray
                _imTray = Nothing
                Melde("TRAY " & icon.Text & " sichtbar " & icon.Visible)
                Spaeter(Sub() aktion(icon))
            End If
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                If Not f.Visible OrElse Not _gesehen.Add(f) Then Continue For
                Melde("FENSTER " & f.Text & ": " & Texte(f))
                Dim h = _handler.FirstOrDefault(Function(x) f.Text.StartsWith(x.Key))
                If h.Value IsNot Nothing Then
                    _handler.Remove(h)
                    _bereit.Add(Sub() h.Value.Invoke(f))
                ElseIf f.Modal AndAlso (TypeOf f Is Meldungsdialog OrElse TypeOf f Is StandInFenster) Then
                    Dim knopf = If(Antworten.Count > 0, f.Controls(Antworten.Dequeue()), CType(f.AcceptButton, Control))
                    CType(knopf, Button).PerformClick()
                ElseIf f.Modal AndAlso f.GetType().Name = "MessageBoxForm" Then
                    f.Close()
                End If
            Next
        Catch ex As Exception
            Abbruch(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the action from the message loop, after the timer's tick: Mono's timer does not tick
    ''' again while its tick runs, so a dialog the action opens could not be answered from there.
    ''' </summary>
    Private Sub Spaeter(aktion As Action)
        Threading.SynchronizationContext.Current.Post(Sub(z)
                                                          Try
                                                              aktion()
                                                          Catch ex As Exception
                                                              Abbruch(ex)
                                                          End Try
                                                      End Sub, Nothing)
    End Sub

    ''' <summary>The texts a window shows: its labels and text boxes, or a message box's text.</summary>
    Public Function Texte(f As Control) As String
        Dim meldung = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If meldung IsNot Nothing Then Return CStr(meldung.GetValue(f))
        Return String.Join(" | ", Alle(f).Where(Function(c) TypeOf c Is Label OrElse TypeOf c Is TextBox).Select(Function(c) c.Text))
    End Function

    Public Function Alle(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(Alle(k)))
    End Function

    ''' <summary>The control of that name in the window.</summary>
    Public Function Feld(f As Control, name As String) As Control
        Return f.Controls.Find(name, True).First()
    End Function

    ''' <summary>The menu entries of a ribbon form (the DevExpress stand-in shows the ribbon as its main menu).</summary>
    Public Function Eintraege(f As Form) As IEnumerable(Of ToolStripItem)
        Return Eintraege(f.MainMenuStrip.Items)
    End Function

    Private Function Eintraege(items As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        Return items.Cast(Of ToolStripItem)().SelectMany(Function(i) {i}.Concat(If(TypeOf i Is ToolStripMenuItem, Eintraege(CType(i, ToolStripMenuItem).DropDownItems), Enumerable.Empty(Of ToolStripItem)())))
    End Function

    ''' <summary>Clicks the (first) menu entry of the item with that name, as a user does.</summary>
    Public Sub Klick(f As Form, name As String)
        Eintraege(f).First(Function(i) i.Name = name).PerformClick()
    End Sub

    ''' <summary>The text the status bar shows for the item with that name.</summary>
    Public Function Status(f As Form, name As String) As String
        Return f.Controls.OfType(Of StatusStrip)().First().Items(name).Text
    End Function

    ''' <summary>Fills the login dialog and confirms it.</summary>
    Public Sub Anmelden(f As Form, benutzer As String, passwort As String, Optional server As String = Nothing, Optional datenbank As String = Nothing)
        Feld(f, "Benutzer").Text = benutzer
        Feld(f, "Passwort").Text = passwort
        If server IsNot Nothing Then Feld(f, "Server").Text = server
        If datenbank IsNot Nothing Then Feld(f, "Datenbank").Text = datenbank
        CType(Feld(f, "OK"), Button).PerformClick()
    End Sub

    ''' <summary>Chooses the folder in Mono's folder dialog and confirms it.</summary>
    Public Sub Ordnerwahl(f As Form, ordner As String)
        Dim dialog = Privat(f, "owner")
        dialog.GetType().GetField("selectedPath", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(dialog, ordner)
        CType(Privat(dialog, "okButton"), Button).PerformClick()
    End Sub

    ''' <summary>Ends the child here, as a user closing the program would.</summary>
    Public Sub Schluss()
        Melde("SCHLUSS")
        Environment.Exit(0)
    End Sub

    ''' <summary>A parameter the test hands the scenario (environment variable TEST_name).</summary>
    Public Function Parameter(name As String) As String
        Return Environment.GetEnvironmentVariable("TEST_" & name)
    End Function

    ''' <summary>Changes the sample database of this program folder.</summary>
    Public Sub Datenbank(aenderung As Action(Of XElement))
        Dim datei = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Daten", "HW.xml")
        Dim db = XElement.Load(datei)
        aenderung(db)
        db.Save(datei)
    End Sub

    ''' <summary>Lets the program work for a while (timers, layout).</summary>
    Public Sub Warte(millisekunden As Integer)
        Dim ende = Date.Now.AddMilliseconds(millisekunden)
        While Date.Now < ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Private Declare Function XOpenDisplay Lib "libX11" (name As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11" (anzeige As IntPtr, name As String, nurVorhandene As Boolean) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11" (anzeige As IntPtr) As IntPtr
    Private Declare Function XChangeProperty Lib "libX11" (anzeige As IntPtr, fenster As IntPtr, eigenschaft As IntPtr, typ As IntPtr, format As Integer, modus As Integer, ByRef wert As IntPtr, anzahl As Integer) As Integer
    Private Declare Function XCloseDisplay Lib "libX11" (anzeige As IntPtr) As Integer

    ''' <summary>
    ''' Makes the window the active one, as a window manager does when the user clicks it: Xvfb has
    ''' none, so Mono knows no active window (Form.ActiveForm is Nothing) and drops what SendKeys
    ''' sends. Like a window manager, this names the window in the root's _NET_ACTIVE_WINDOW.
    ''' </summary>
    Public Sub Aktiviere(f As Form)
        Dim hwnd = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {f.Handle})
        Dim anzeige = XOpenDisplay(IntPtr.Zero)
        XChangeProperty(anzeige, XDefaultRootWindow(anzeige), XInternAtom(anzeige, "_NET_ACTIVE_WINDOW", False), New IntPtr(33), 32, 0, CType(Privat(hwnd, "whole_window"), IntPtr), 1)
        XCloseDisplay(anzeige)
        Dim ende = Date.Now.AddSeconds(5)
        While Form.ActiveForm IsNot f AndAlso Date.Now < ende
            Warte(50)
        End While
    End Sub

    Private Declare Function XKeysymToKeycode Lib "libX11" (anzeige As IntPtr, keysym As IntPtr) As Integer
    Private Declare Function XTestFakeKeyEvent Lib "libXtst.so.6" (anzeige As IntPtr, taste As Integer, gedrueckt As Boolean, verzoegerung As IntPtr) As Integer

    ''' <summary>Presses F1 in the window as the X server delivers a key (Mono's SendKeys sends F1 as P).</summary>
    Public Sub DrueckeF1(f As Form)
        Aktiviere(f)
        Dim anzeige = XOpenDisplay(IntPtr.Zero)
        Dim taste = XKeysymToKeycode(anzeige, New IntPtr(&HFFBE))
        XTestFakeKeyEvent(anzeige, taste, True, IntPtr.Zero)
        XTestFakeKeyEvent(anzeige, taste, False, IntPtr.Zero)
        XCloseDisplay(anzeige)
        Warte(500)
    End Sub

    ''' <summary>Types the keys (SendKeys' notation) into the active window, see Aktiviere.</summary>
    Public Sub Tippe(f As Form, tasten As String)
        Aktiviere(f)
        SendKeys.SendWait(tasten)
        Warte(300)
    End Sub

    ''' <summary>The private field of an object, for what a user reaches only on screen (tray menus).</summary>
    Public Function Privat(objekt As Object, name As String) As Object
        Return objekt.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(objekt)
    End Function

End Module
