Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports Dorrinex.App.Listenassistent
Imports Dorrinex.Base.Com.Allgemein.ApplicationObjects
Imports Dorrinex.Base.HW.Allgemein.ApplicationObject
Imports Dorrinex.Framework.Base

''' <summary>004 Listenassistent: its start through AufrufListenAssistent.Main, the main window, its module windows and commands.</summary>
Public Class ListenassistentTests

#Region "Scenarios (child process)"

    ''' <summary>Starts the Listenassistent as its start command does (Main of the Friend module); logs in with TEST_BENUTZER/TEST_PASSWORT or cancels with TEST_ANMELDUNG=Abbrechen.</summary>
    Private Shared Sub Starte(hauptfenster As Action(Of Form))
        ' The login handler is registered before Main is invoked at the end of Starte, so it is
        ' already in place when the Anmeldung window appears. With ANMELDUNG unset the comparison
        ' is simply False, because VB compares Nothing as an empty string, and the login branch
        ' runs.
        Bei("Anmeldung", Sub(f)
                             If Parameter("ANMELDUNG") = "Abbrechen" Then
                                 CType(Feld(f, "Abbrechen"), Button).PerformClick()
                             Else
                                 ' A user or password that is not given falls back to the
                                 ' administrator pair through If(…, default). This is why most
                                 ' scenarios never pass TEST_BENUTZER or TEST_PASSWORT.
                                 Anmelden(f, If(Parameter("BENUTZER"), "ADMIN"), If(Parameter("PASSWORT"), "geheim"))
                             End If
                         End Sub)
        ' After login the caller's checks run on the main window, and then the window is closed.
        ' Closing lets the program take its normal closing steps; Menuelayout step 1 depends on
        ' those steps to write its layout files.
        Bei("DORRINEX Listenassistent", Sub(f)
                                            hauptfenster(f)
                                            f.Close()
                                        End Sub)
        ' The module that holds Main is Friend, so it is found by name in the Listenassistent
        ' assembly and invoked through reflection. It is a Shared method with no parameters, hence
        ' the two Nothing arguments.
        GetType(Listenassistent).Assembly.GetType("Dorrinex.App.Listenassistent.AufrufListenAssistent").GetMethod("Main").Invoke(Nothing, Nothing)
    End Sub

    Private Shared ReadOnly Property AppObj As ApplicationObject
        Get
            ' The cast fails with InvalidCastException unless the factory's application object is
            ' an AppOjects.
            Return CType(ApplicationFactory.Application, AppOjects).Appobj
        End Get
    End Property

    Private Shared Function Ribbon(f As Form) As RibbonControl
        ' The main window's MainMenuStrip is cast to the ribbon, so every ribbon helper below goes
        ' through this cast.
        Return CType(f.MainMenuStrip, RibbonControl)
    End Function

    Private Shared Function Element(f As Form, name As String) As BarItem
        ' The ribbon's Items collection is walked by index through Enumerable.Range so LINQ can
        ' search it.
        Dim items = Ribbon(f).Items
        ' First throws if no item has the name, so a misspelt item name fails the scenario at this
        ' point rather than later.
        Return Enumerable.Range(0, items.Count).Select(Function(i) items(i)).First(Function(i) i.Name = name)
    End Function

    Private Shared Function Menue(f As Form, name As String) As ToolStripMenuItem
        ' The cast throws if the named entry is not a ToolStripMenuItem. The skin menu and the
        ' ribbon pages used below are reached through this helper.
        Return CType(Eintraege(f).First(Function(i) i.Name = name), ToolStripMenuItem)
    End Function

    ''' <summary>Clicks the item; one the designer links to no page is first put on the quick toolbar, as a user customizing the ribbon does.</summary>
    Private Shared Sub Waehle(f As Form, name As String)
        ' A link is added only when the item is missing from Eintraege, so items that are already
        ' reachable are never linked twice.
        If Not Eintraege(f).Any(Function(i) i.Name = name) Then Ribbon(f).Toolbar.ItemLinks.Add(Element(f, name))
        Klick(f, name)
    End Sub

    Private Shared Sub WaehleSkin(f As Form, skin As String)
        ' The skin entry is matched by its exact caption, for example "Office Grau".
        Menue(f, "misPaintStyle").DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = skin).PerformClick()
    End Sub

    Private Shared Function AktiverSkin() As String
        ' Two values are joined with "|": the skin DevExpress reports as active and the skin the
        ' application object holds. A test that expects "Office Schwarz|Office Schwarz" therefore
        ' checks that both agree.
        Return New DevExpress.LookAndFeel.DefaultLookAndFeel().LookAndFeel.ActiveSkinName & "|" & AppObj.Skin
    End Function

    ''' <summary>The lines the module window's view shows.</summary>
    Private Shared Function Zeilen(k As Form) As String()
        ' StringSplitOptions.None keeps empty lines, so index 0 is always the first line of the
        ' view and index 1 the second. Callers rely on those two positions.
        Return Feld(k, "Anzeige").Text.Split({vbCrLf}, StringSplitOptions.None)
    End Function

    Private Shared Function Fensterliste(f As Form) As String
        ' Each child becomes "title=rest of its second line after 11 characters", which cuts off
        ' the "Parameter: " prefix. For example, a window showing "Parameter: K|0|" gives
        ' "ListenAssistent Auswertung - 1=K|0|". The entries are sorted ordinally, so the expected
        ' strings do not depend on the order the windows opened.
        Return String.Join(",", f.MdiChildren.Select(Function(k) k.Text & "=" & Zeilen(k)(1).Substring(11)).OrderBy(Function(t) t, StringComparer.Ordinal))
    End Function

    Public Shared Sub Start()
        ' The date is written only when VON is given. With 00000000 the report expects
        ' MitRightDate False, and with a real date it expects True.
        If Parameter("VON") IsNot Nothing Then Datenbank(Sub(db) db.<Benutzer>.First().@VonRightDatum = Parameter("VON"))
        ' The fields are joined with "|" in a fixed order that the Start test spells out one by
        ' one. ImportDir is wrapped in quotes so that an empty value still shows up as ''.
        Starte(Sub(f) Melde("HAUPTFENSTER " & String.Join("|", AppObj.User, AppObj.ServernameHW, AppObj.DBName, AppObj.ReportDBTemplateDir,
                                                            AppObj.RightdateVon, AppObj.RightdateBis, AppObj.MitRightDate, AppObj.HW.FirmendatenHW.MitArtikelstammHW,
                                                            "'" & AppObj.HW.FirmendatenHW.ImportDir & "'", AppObj.HW.OptionenObjektNET.MitSammelkorb, f.IsMdiContainer)))
    End Sub

    Public Shared Sub Hauptfenster()
        ' ARTIKELSTAMM goes into the company data before the start. The status test then expects
        ' the database panel to read "(local).HW/HW" when it is True and "(local).HW" when it is
        ' False.
        Datenbank(Sub(db) db.<Firmendaten>.First().@MitArtikelstammHW = Parameter("ARTIKELSTAMM"))
        ' An empty SAB.AHI in the working folder is enough for the test to expect the graphics
        ' item to be available.
        If Parameter("SAB") = "1" Then File.WriteAllText("SAB.AHI", "")
        Starte(Sub(f)
                   ' The loop polls every 200 ms for at most 15 seconds until the clock panel
                   ' leaves 00:00:00. If the clock never starts, STATUS is still reported, with
                   ' the zero time.
                   Dim ende = Date.Now.AddSeconds(15)
                   While Status(f, "stiUhrzeit") = "00:00:00" AndAlso Date.Now < ende
                       Warte(200)
                   End While
                   Melde("STATUS " & String.Join("|", {"stiUser", "stiDatenbank", "stiDatum", "stiUhrzeit"}.Select(Function(n) Status(f, n))))
                   Dim skins = Menue(f, "misPaintStyle")
                   ' The skin menu is opened before its entries are read and closed afterwards. A
                   ' checked entry is reported with a trailing "*", for example "Dorrinex*".
                   skins.ShowDropDown()
                   Melde("SKINS " & String.Join(",", skins.DropDownItems.OfType(Of ToolStripMenuItem)().Select(Function(i) i.Text & If(i.Checked, "*", ""))))
                   skins.HideDropDown()
                   ' Reports whether the Heute panel is visible and whether the Sichten-graphics
                   ' item is Available. Its Available flag is expected True only in the run that
                   ' wrote SAB.AHI.
                   Melde("HEUTE " & Feld(f, "HeuteBildschirm").Visible & " GRAFIK " & Eintraege(f).First(Function(i) i.Name = "BarButtonItemSichGrafik").Available)
               End Sub)
    End Sub

    Public Shared Sub Menuelayout()
        ' Step 1 changes the layout and lets Starte close the window so the layout is saved. Step
        ' 2 runs in a fresh process on the same folder and reads it back.
        If Parameter("SCHRITT") = "1" Then
            Starte(Sub(f)
                       WaehleSkin(f, "Office Schwarz")
                       Ribbon(f).Toolbar.ItemLinks.Add(Element(f, "miAdressenstamm"))
                       ' Page index 4 is the fifth ribbon page. In the order LEISTE reports,
                       ' Start, Verwaltung, Auswertungen, Stammdaten, Extras, that is Extras,
                       ' which is why the test expects miLohnSchnellErfassung last under EXTRAS.
                       Ribbon(f).Pages(4).Groups(0).ItemLinks.Add(Element(f, "miLohnSchnellErfassung"))
                       With Element(f, "miSystemInformationen")
                           .Caption = "Info"
                           .Description = "Über das Programm"
                           .ImageIndex = 5
                           .LargeImageIndex = 6
                           .ItemShortcut = New BarShortcut(Keys.Control Or Keys.I)
                       End With
                       Ribbon(f).Minimized = True
                       ' The location is set by its numeric value 2, and step 2 compares it as an
                       ' integer through CInt.
                       Ribbon(f).ToolbarLocation = CType(2, RibbonToolbarLocation)
                   End Sub)
        Else
            ' The three files are checked before the second start, so the result shows what step
            ' 1's closing left behind and not what this start might write.
            Melde("DATEIEN " & String.Join(",", {"ToolbarHw.xml", "ManagerHw.xml", "MenuHw.xml"}.Select(Function(d) File.Exists(d))))
            Starte(Sub(f)
                       Dim e = Element(f, "miSystemInformationen")
                       Melde("GELESEN " & String.Join("|", e.Caption, e.Description, e.ImageIndex, e.LargeImageIndex, e.ItemShortcut.DisplayString,
                                                      Ribbon(f).Minimized, CInt(Ribbon(f).ToolbarLocation), AktiverSkin()))
                       ' The top-level strip lists the pages together with the quick-toolbar
                       ' links. miAdressenstamm appears here because step 1 put it on the toolbar.
                       Melde("LEISTE " & String.Join(",", f.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Name)))
                       Melde("EXTRAS " & String.Join(",", Menue(f, "rbpExtras").DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Name)))
                   End Sub)
        End If
    End Sub

    Public Shared Sub Skinregel()
        ' A MenuHw.xml holding only the App Skin attribute is written. With an empty SKIN no file
        ' is written, so the run shows the fallback when nothing is saved.
        If Parameter("SKIN") <> "" Then File.WriteAllText("MenuHw.xml", "<MenuItems><App Skin=""" & Parameter("SKIN") & """/></MenuItems>")
        Starte(Sub(f) Melde("SKIN " & AktiverSkin()))
    End Sub

    Public Shared Sub Modulfenster()
        ' SAB.AHI is written so that the Sichten-graphics item is available and can be chosen from
        ' PUNKTE.
        File.WriteAllText("SAB.AHI", "")
        Starte(Sub(f)
                   ' Office Grau is chosen first, so the closing SKIN report can show whether the
                   ' skin is set to Dorrinex again after the modules open.
                   WaehleSkin(f, "Office Grau")
                   ' PUNKTE is split on commas, so item names must not contain a comma.
                   For Each name In Parameter("PUNKTE").Split(","c)
                       Waehle(f, name)
                       Dim k = f.ActiveMdiChild
                       ' The second part of the line drops "Modul: " (7 characters) and the third
                       ' drops "Parameter: " (11). Each window is closed before the next item, so
                       ' every title the test expects ends in "- 1".
                       Melde("MODUL " & name & ": " & k.Text & "|" & Zeilen(k)(0).Substring(7) & "|" & Zeilen(k)(1).Substring(11))
                       k.Close()
                   Next
                   Melde("LADEZEIT " & Status(f, "BarStaticItemLoadPerformance") & " SKIN " & AktiverSkin())
               End Sub)
    End Sub

    Public Shared Sub Fensterzahl()
        ' FensterJeDialog sets how many windows one dialog may have. The Fensterzahl test checks 1
        ' and 2.
        Datenbank(Sub(db) db.<Optionen>.First().@FensterJeDialog = Parameter("JEDIALOG"))
        Starte(Sub(f)
                   Waehle(f, Parameter("ERSTES"))
                   ' Sichten is opened between the two items so that the first window is no longer
                   ' active. AKTIV then shows which window the second item brought forward. With 1
                   ' the Auswertung window is reused and its line turns to K; with 2 a second one,
                   ' "- 2", opens.
                   Waehle(f, "BarButtonItemSichten")
                   Waehle(f, Parameter("ZWEITES"))
                   Melde("KINDER " & Fensterliste(f) & " AKTIV " & f.ActiveMdiChild.Text)
               End Sub)
    End Sub

    Public Shared Sub Rechte()
        If Parameter("OHNE") = "1" Then
            ' The XML Remove extension deletes every Recht except the program right and E00000000.
            ' This leaves the user able to start the program but without the view rights of the
            ' five modules.
            Datenbank(Sub(db) db.<Benutzer>.First().<Recht>.Where(Function(r) r.Value <> "Listenassistent" AndAlso r.Value <> "E00000000").Remove())
        End If
        Starte(Sub(f)
                   Melde("RECHTE " & String.Join(",", {"Artikelstamm", "Personalstamm", "Belegverwaltung", "Belegbearbeitung", "Mareonverwaltung"}.
                       Select(Function(m) m & "=" & CType(f, Listenassistent).StarteNavAssemblie(0, m, m, True, "", False, True, Nothing, "", m))))
                   ' Only the first line of each child is used, with "Modul: " removed. The
                   ' ordinal sort puts "BelegBearbeitung" before "Belegverwaltung", because
                   ' uppercase B sorts before lowercase v.
                   Melde("MODULE " & String.Join(",", f.MdiChildren.Select(Function(k) Zeilen(k)(0).Substring(7)).OrderBy(Function(t) t, StringComparer.Ordinal)))
               End Sub)
    End Sub

    Public Shared Sub Modulfensterleben()
        ' SAMMELKORB is written as "True" or "False". The expected view lines contain "im
        ' Sammelkorb registriert" only in the True run.
        Datenbank(Sub(db) db.<Optionen>.First().@Allg_ismitSammelkorb = Parameter("SAMMELKORB"))
        Starte(Sub(f)
                   ' The main window is activated first so that the key typed later reaches the
                   ' process.
                   Aktiviere(f)
                   Waehle(f, "BarButtonItemSichten")
                   Dim sichten = f.ActiveMdiChild
                   Waehle(f, "BarButtonItemFeldattribute")
                   Dim felder = f.ActiveMdiChild
                   ' Opening Feldattribute deactivated Sichten, and Activate brings it back. Its
                   ' view therefore lists deactivated, the optional registration, activated, and
                   ' finally the key typed as "Taste: A".
                   sichten.Activate()
                   Tippe(f, "a")
                   Melde("SICHTEN " & String.Join("; ", Zeilen(sichten)))
                   Melde("FELDATTRIBUTE " & String.Join("; ", Zeilen(felder)))
                   ' Closing Sichten should leave exactly one child. Each of the five window
                   ' values counts as saved when GetSetting finds it under the window's title
                   ' section instead of returning the "-" default.
                   sichten.Close()
                   Melde("GESCHLOSSEN " & f.MdiChildren.Length & " GESPEICHERT " &
                         String.Join(",", {"WindowState", "Left", "Top", "Width", "Height"}.Select(Function(n) GetSetting("ADHandwerk_Listenassistent", "ListenAssistentSichten - 1", n, "-") <> "-")))
               End Sub)
    End Sub

    Public Shared Sub Lizenz()
        Starte(Sub(f)
                   ' The four list and label items are clicked directly. The test expects the
                   ' licence check to refuse each one, so no child window appears.
                   For Each n In {"BarButtonItemListendefinitionen", "BarButtonItemIndividuelleListen", "BarButtonItemAufkleber", "BarButtonItemIndividuelleAufkleber"}
                       Klick(f, n)
                   Next
                   ' The short wait gives a refused or opened window time to appear before the
                   ' children are counted.
                   Warte(300)
                   Melde("KINDER " & f.MdiChildren.Length)
               End Sub)
    End Sub

    Public Shared Sub Verarbeitungsdatum()
        ' This handler is registered before Starte, so it is waiting when the item opens the
        ' dialog. It first reports the date the dialog proposes, which the test expects to be
        ' today in dd.MM.yyyy form. It then types EINGABE and presses the button named by KNOPF.
        Bei("Verarbeitungsdatum", Sub(d)
                                      Melde("DIALOG " & Feld(d, "TextEditDatum").Text)
                                      Feld(d, "TextEditDatum").Text = Parameter("EINGABE")
                                      CType(Feld(d, Parameter("KNOPF")), Button).PerformClick()
                                  End Sub)
        Starte(Sub(f)
                   Waehle(f, Parameter("PUNKT"))
                   ' Both formats of the processing date are reported. For example, "01.02.41"
                   ' gives 01.02.1941|19410201 and "01.02.40" gives 01.02.2040|20400201. After
                   ' Abbrechen the test expects today's date to remain.
                   Melde("DATUM " & AppObj.VerarbeitungsdatumTMJ & "|" & AppObj.VerarbeitungsdatumJMT)
               End Sub)
    End Sub

    Public Shared Sub Fenster()
        Starte(Sub(f)
                   Waehle(f, "BarButtonItemSichten")
                   Waehle(f, "BarButtonItemFeldattribute")
                   ' The two children are compared after each arrange command. The same X with a
                   ' different Y is "untereinander", the same Y with a different X is
                   ' "nebeneinander", both different is "versetzt", and both equal is "gleich".
                   For Each n In {"miBarMdiChildNebeneinander", "miBarMdiChildUntereinander", "miBarMdiChildUeberlappend"}
                       Klick(f, n)
                       Dim a = f.MdiChildren(0).Bounds, b = f.MdiChildren(1).Bounds
                       Melde(n & " " & If(a.X = b.X, If(a.Y = b.Y, "gleich", "untereinander"), If(a.Y = b.Y, "nebeneinander", "versetzt")))
                   Next
                   ' The Ansicht page has to be dropped down before its BarMdiChildList entry can
                   ' be opened and read.
                   Dim seite = Menue(f, "rbpAnsicht")
                   seite.ShowDropDown()
                   Dim liste = CType(seite.DropDownItems("BarMdiChildList"), ToolStripMenuItem)
                   liste.ShowDropDown()
                   Melde("LISTE " & String.Join(",", liste.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text)) & " AKTIV " & f.ActiveMdiChild.Text)
                   ' Clicking the Sichten entry in the window list should make that window active.
                   ' Before this, Feldattribute is active because it was opened last.
                   liste.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Listenassistent Sichten - 1").PerformClick()
                   seite.HideDropDown()
                   Melde("AKTIV " & f.ActiveMdiChild.Text)
               End Sub)
    End Sub

    Public Shared Sub Statusleiste()
        Starte(Sub(f)
                   ' The status bar is the first StatusStrip among the form's direct controls.
                   Dim leiste = f.Controls.OfType(Of StatusStrip)().First()
                   Dim tastatur As New Microsoft.VisualBasic.Devices.Keyboard()
                   ' Gives "True True" when both the CapsLock and NumLock buttons show the same
                   ' state as the keyboard.
                   Dim folgen = Function() (CType(leiste.Items("bbiCapsLock"), ToolStripButton).Checked = tastatur.CapsLock) & " " &
                                           (CType(leiste.Items("bbiNumLock"), ToolStripButton).Checked = tastatur.NumLock)
                   Dim bilder As New List(Of Integer)
                   ' The insert-direction button is clicked twice, and the ribbon item's image
                   ' index is recorded after each click. The test expects 109 and then 110.
                   For i = 1 To 2
                       leiste.Items("miEinfuegeRichtung").PerformClick()
                       bilder.Add(Element(f, "miEinfuegeRichtung").ImageIndex)
                   Next
                   Melde("RICHTUNG " & String.Join(",", bilder))
                   For Each n In {"bbiCapsLock", "bbiNumLock"}
                       ' After each lock button is clicked, the test expects both indicators to
                       ' still match the keyboard.
                       leiste.Items(n).PerformClick()
                       Melde("KLICK " & n & " " & folgen())
                   Next
                   ' The indicators out of step with the keyboard, as after a lock key pressed in another program.
                   CType(Element(f, "bbiCapsLock"), BarButtonItem).Down = Not tastatur.CapsLock
                   CType(Element(f, "bbiNumLock"), BarButtonItem).Down = Not tastatur.NumLock
                   ' A key is typed while the indicators are deliberately wrong. TASTE then shows
                   ' whether a key press brings them back in line with the keyboard.
                   Tippe(f, "a")
                   Melde("TASTE " & folgen())
               End Sub)
    End Sub

    Public Shared Sub Menuepunkt()
        ' MEIER gets the program's right and a report folder, but stays outside the admin group.
        If Parameter("BENUTZER") = "MEIER" Then
            Datenbank(Sub(db)
                          ' The program right is added to the user named MEIER.
                          db.<Benutzer>.First(Function(b) b.@Name = "MEIER").Add(<Recht>Listenassistent</Recht>)
                          ' The first Benutzeroption element is copied with the XElement copy
                          ' constructor and assigned to MEIER, so the copy carries the same report
                          ' folder.
                          Dim ordner As New XElement(db.<Benutzeroption>.First())
                          ordner.@Benutzer = "MEIER"
                          db.Add(ordner)
                      End Sub)
        End If
        Starte(Sub(f)
                   Aktiviere(f)
                   ' F1 goes through DrueckeF1 and every other value goes through Waehle. The wait
                   ' then leaves time for the opened dialog to be reported before Starte closes
                   ' the main window.
                   If Parameter("PUNKT") = "F1" Then DrueckeF1(f) Else Waehle(f, Parameter("PUNKT"))
                   Warte(500)
               End Sub)
    End Sub

#End Region

    ' Job 1: start, login, report folder, right dates, options, company data, main window.
    <Theory>
    <InlineData("00000000", False)>
    <InlineData("20260101", True)>
    Public Sub Start_meldet_an_und_zeigt_das_Hauptfenster(von As String, mitRechtedatum As Boolean)
        ' Each Lauf runs the named scenario in a child process inside the same Programmordner.
        ' This lets Menuelayout's two steps share their files, and Dispose ends the folder's use.
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Start, "TEST_VON=" & von)
            ' The login window is reported with its fields in order: user and password empty,
            ' server "(local)", database "HW".
            Assert.Contains("FENSTER Anmeldung DORRINEX Listenassistent: Benutzer |  | Passwort |  | Server | (local) | Datenbank | HW", r.Ausgabe)
            Assert.Contains("FENSTER DORRINEX wird gestartet", r.Ausgabe)
            Assert.Contains("HAUPTFENSTER ADMIN|(local)|HW|.\Daten\Berichte|" & von & "|99999999|" & mitRechtedatum & "|True|''|True|True", r.Ausgabe)
            Assert.True(r.BisZumEnde, r.Ausgabe)
        End Using
    End Sub

    ' Job 1: the refusals, each with its one message; Abbrechen ends without any.
    <Theory>
    <InlineData("ADMIN", "falsch", "", "", "Der Benutzer ADMIN ist nicht bekannt oder das Passwort ist falsch", True)>
    <InlineData("MEIER", "meier", "", "", "Sie haben nicht das Recht das Programm Handwerk zu starten.", True)>
    <InlineData("ADMIN", "geheim", "Abbrechen", "", Nothing, True)>
    <InlineData("ADMIN", "geheim", "", "CUPS_SERVER=/nonexistent", "Es ist kein Drucker installiert, bitte installieren Sie einen Drucker!", True)>
    <InlineData("ADMIN", "geheim", "", "LANG=en_US.UTF-8", "Das ""kurze"" Systemdatum hat nicht das benötigte Format (TT.MM.JJJJ).", False)>
    Public Sub Abweisung_meldet_und_oeffnet_kein_Hauptfenster(benutzer As String, passwort As String, anmeldung As String, umgebung As String, meldung As String, bisZumEnde As Boolean)
        Using p As New Programmordner
            ' Empty entries are dropped, so a run passes only the variables it needs. The fourth
            ' value adds an environment setting such as a missing print server or an English
            ' locale.
            Dim r = p.Lauf(AddressOf Start, {"TEST_BENUTZER=" & benutzer, "TEST_PASSWORT=" & passwort, "TEST_ANMELDUNG=" & anmeldung, umgebung}.Where(Function(u) u <> "").ToArray())
            ' Every message box of the program is collected, so a single expected message also
            ' proves that no other message appeared. Nothing expects none at all.
            Assert.Equal(If(meldung Is Nothing, {}, {meldung}), Regex.Matches(r.Ausgabe, "FENSTER ADHandwerk_Listenassistent: (.*)").
                Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
            Assert.DoesNotContain("HAUPTFENSTER", r.Ausgabe)
            ' Every case except the locale case is expected to reach the end. In all of them the
            ' exit code is 0.
            Assert.Equal(bisZumEnde, r.BisZumEnde)
            Assert.Equal(0, r.Code)
        End Using
    End Sub

    ' Job 2: status bar, clock, skin menu with its check mark, Heute panel, Grafiken aus Sichten only with SAB.AHI.
    <Theory>
    <InlineData("True", "1", "(local).HW/HW", True)>
    <InlineData("False", "0", "(local).HW", False)>
    Public Sub Hauptfenster_zeigt_Status_Skins_und_Grafiken_nur_mit_SAB(artikelstamm As String, sab As String, datenbank As String, grafik As Boolean)
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Hauptfenster, "TEST_ARTIKELSTAMM=" & artikelstamm, "TEST_SAB=" & sab).Ausgabe
            ' The clock part requires two-digit hours, minutes and seconds, which the 15-second
            ' wait in Hauptfenster makes likely to be non-zero.
            Assert.Matches("STATUS ADMIN\|" & Regex.Escape(datenbank) & "\|\d\d\.\d\d\.\d{4}\|\d\d\.\d\d\.\d\d\n", r)
            Assert.Contains("SKINS Office Blau,Office Grau,Office Schwarz,Dorrinex*" & vbLf, r)
            Assert.Contains("HEUTE False GRAFIK " & grafik, r)
        End Using
    End Sub

    ' Job 3: the layout files written on closing and read on the next start.
    <Fact>
    Public Sub Menuelayout_wird_beim_Schliessen_geschrieben_und_beim_naechsten_Start_gelesen()
        Using p As New Programmordner
            p.Lauf(AddressOf Menuelayout, "TEST_SCHRITT=1")
            Dim r = p.Lauf(AddressOf Menuelayout, "TEST_SCHRITT=2").Ausgabe
            Assert.Contains("DATEIEN True,True,True", r)
            ' Caption, description, image indexes, shortcut, minimized state, toolbar location and
            ' skin are all expected back exactly as step 1 set them.
            Assert.Contains("GELESEN Info|Über das Programm|5|6|Ctrl+I|True|2|Office Schwarz|Office Schwarz", r)
            Assert.Contains("LEISTE pmAppMenu,rbpStart,rbpVerwaltung,rbpAuswertungen,rbpStammdaten,rbpExtras,rbpAnsicht,misPaintStyle,miAdressenstamm,miHilfe" & vbLf, r)
            Assert.Contains("EXTRAS miFirmenstamm,BarButtonItemDruckerzuordnungen,BarButtonItemVerardat,miLohnSchnellErfassung" & vbLf, r)
        End Using
    End Sub

    ' Rule: a skin outside the Office family, or one not registered, or none, falls back to Dorrinex.
    <Theory>
    <InlineData("Office Schwarz", "Office Schwarz")>
    <InlineData("Karo", "Dorrinex")>
    <InlineData("Office 2007 Pink", "Dorrinex")>
    <InlineData("", "Dorrinex")>
    Public Sub Skin_ausserhalb_der_Office_Familie_wird_Dorrinex(gespeichert As String, erwartet As String)
        Using p As New Programmordner
            ' One expected value is checked on both sides of AktiverSkin's "|". For example,
            ' "Karo" must show Dorrinex for DevExpress and for the application object alike.
            Assert.Contains("SKIN " & erwartet & "|" & erwartet & vbLf, p.Lauf(AddressOf Skinregel, "TEST_SKIN=" & gespeichert).Ausgabe)
        End Using
    End Sub

    ' Job 4: every item that calls StarteNavAssemblie opens its MDI child on its module link; load seconds; the skin set again.
    <Fact>
    Public Sub Modulfenster_oeffnen_aus_jedem_Menuepunkt()
        Dim erwartet = {
            "BarButtonItemAlleListen: ListenAssistent Auswertung - 1|ListenAssistentAuswertung|L|0|",
            "BarButtonItemAlleAufkleber: ListenAssistent Auswertung - 1|ListenAssistentAuswertung|K|0|",
            "BarButtonItemSichten: Listenassistent Sichten - 1|ListenAssistentSichten|1",
            "BarButtonItemFeldattribute: Listenassistent Feldattribute - 1|ListenAssistentFeldAttribute|1",
            "BarButtonItemSichGrafik: Grafiken aus Sichten erstellen - 1|ListenAssistentSichtGrafik|1",
            "BarButtonItemFirmanstamm: Firmenstamm - 1|FirmenStammHW|1",
            "miFirmenstamm: Firmenstamm - 1|FirmenStammHW|1",
            "BarButtonItemDruckerzuordnungen: Druckerzuordnung - 1|Druckerzuordnung|EParWert",
            "miDruckerEinstellung: Druckerzuordnung - 1|Druckerzuordnung|EParWert",
            "miDatanorm: Datanorm - 1|SchnittstellenImport|Datanorm",
            "miEldanorm: Eldanorm - 1|SchnittstellenImport|Eldanorm",
            "miElektroKatalog: Elektrokatalog - 1|SchnittstellenImport|Elektro",
            "miElmer: Elmer - 1|SchnittstellenImport|Elmer",
            "miLowey: Lowey - 1|SchnittstellenImport|Lowey",
            "miVorgabezeiten: Vorgabezeiten ausgeben - 1|VorgabeZeitenExport|VorgabeZeiten",
            "miOenorm: ÖNorm (B2062) - 1|SchnittstellenImport|ÖNorm",
            "miBeleguebersicht: Belegübersicht - 1|Uebersicht|Beleguebersicht",
            "imAuftragsuebersicht: Auftragübersicht - 1|Uebersicht|Auftraguebersicht",
            "miMontageauftragsuebersicht: Montageübersicht - 1|Uebersicht|Montageuebersicht",
            "miUeberweisungstraeger: Überweisungen - 1|Uebersicht|Ueberweisungen",
            "miBestelluebersicht: Bestellübersicht - 1|Uebersicht|Bestelluebersicht",
            "miOffeneBestellungen: Offene Bestellungen - 1|Uebersicht|OffeneBestellungen",
            "miLieferscheinUebersicht: Wareneingang Lieferscheine - 1|Uebersicht|WELieferscheine",
            "miRechnungsUebersicht: Wareneingang Rechnungen - 1|Uebersicht|WERechnungen",
            "miPreisspiegelUebersicht: Preisspiegel - 1|Uebersicht|Preisspiegel",
            "misBelegUebersicht: Belegübersicht - 1|Uebersicht|EParWert",
            "miAdressenstamm: Adressenverwaltung - 1|Adressenstamm|EParWert",
            "miGaebSchnittstelle: GAEB Schnittstelle - 1|GaebSchnittstelle|EParWert",
            "miRechnungsAusgangsListe: Rechnungsausgangsliste / Fibu-Übergabe - 1|FibuDatenUebergabe|1",
            "miRechnungsEingangsListe: Rechnungseingangsliste / Fibu-Übergabe - 1|FibuDatenUebergabe|2",
            "miAngebot: Belegverwaltung - 1|Belegverwaltung|EParWert",
            "miAuftrag: Belegbearbeitung - 1|BelegBearbeitung|20",
            "miReparaturAuftrag: Belegbearbeitung - 1|BelegBearbeitung|110",
            "miLohnSchnellErfassung: Stundenerfassung - 1|LohnschnellErfassung|EParWert"}
        Using p As New Programmordner
            ' The item names passed in are the parts of the expected lines before the colon, so
            ' the list and PUNKTE cannot drift apart.
            Dim r = p.Lauf(AddressOf Modulfenster, "TEST_PUNKTE=" & String.Join(",", erwartet.Select(Function(e) e.Substring(0, e.IndexOf(":"c))))).Ausgabe
            For Each zeile In erwartet
                Assert.Contains("MODUL " & zeile & vbLf, r)
            Next
            ' The load time must be digits only, and the skin is expected back at Dorrinex after
            ' Office Grau was chosen.
            Assert.Matches("LADEZEIT \d+ SKIN Dorrinex\|Dorrinex\n", r)
        End Using
    End Sub

    ' Rule: the window-count check opens the next window, or activates the open one and hands it the parameter when asked.
    <Theory>
    <InlineData("1", "BarButtonItemAlleListen", "BarButtonItemAlleAufkleber", "ListenAssistent Auswertung - 1=K|0|,Listenassistent Sichten - 1=1 AKTIV ListenAssistent Auswertung - 1")>
    <InlineData("2", "BarButtonItemAlleListen", "BarButtonItemAlleAufkleber", "ListenAssistent Auswertung - 1=L|0|,ListenAssistent Auswertung - 2=K|0|,Listenassistent Sichten - 1=1 AKTIV ListenAssistent Auswertung - 2")>
    <InlineData("1", "miRechnungsAusgangsListe", "miRechnungsEingangsListe", "Listenassistent Sichten - 1=1,Rechnungsausgangsliste / Fibu-Übergabe - 1=1 AKTIV Rechnungsausgangsliste / Fibu-Übergabe - 1")>
    Public Sub Fensterzahl_oeffnet_ein_weiteres_oder_aktiviert_das_offene(jeDialog As String, erstes As String, zweites As String, erwartet As String)
        Using p As New Programmordner
            Assert.Contains("KINDER " & erwartet & vbLf, p.Lauf(AddressOf Fensterzahl, "TEST_JEDIALOG=" & jeDialog, "TEST_ERSTES=" & erstes, "TEST_ZWEITES=" & zweites).Ausgabe)
        End Using
    End Sub

    ' Rule: the modules behind a view right open only with it and return False without.
    <Theory>
    <InlineData("0", "True", "Artikelstamm,BelegBearbeitung,Belegverwaltung,Mareonverwaltung,PersonalstammBew")>
    <InlineData("1", "False", "")>
    Public Sub Module_mit_Ansichtsrecht_oeffnen_nur_mit_dem_Recht(ohne As String, ergebnis As String, fenster As String)
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Rechte, "TEST_OHNE=" & ohne).Ausgabe
            ' The same result is expected for all five modules, in the order Rechte calls them.
            Assert.Contains("RECHTE " & String.Join(",", {"Artikelstamm", "Personalstamm", "Belegverwaltung", "Belegbearbeitung", "Mareonverwaltung"}.Select(Function(m) m & "=" & ergebnis)), r)
            Assert.Contains("MODULE " & fenster & vbLf, r)
        End Using
    End Sub

    ' Job 5: activating and leaving (Sammelkorb only with the option), keys to the view, closing saves the window state.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub Modulfenster_aktivieren_verlassen_Tasten_und_Schliessen(sammelkorb As Boolean)
        ' The Sammelkorb registration appears in both windows' lines, or in neither.
        Dim registriert = If(sammelkorb, "; im Sammelkorb registriert", "")
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Modulfensterleben, "TEST_SAMMELKORB=" & sammelkorb).Ausgabe
            Assert.Contains("SICHTEN Modul: ListenAssistentSichten; Parameter: 1; deaktiviert" & registriert & "; aktiviert; Taste: A" & vbLf, r)
            Assert.Contains("FELDATTRIBUTE Modul: ListenAssistentFeldAttribute; Parameter: 1; deaktiviert" & registriert & vbLf, r)
            Assert.Contains("GESCHLOSSEN 1 GESPEICHERT True,True,True,True,True", r)
        End Using
    End Sub

    ' Job 6: the licence check refuses, nothing opens.
    <Fact>
    Public Sub Listen_und_Aufkleber_oeffnen_ohne_Lizenz_nichts()
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Lizenz)
            ' The test also requires the run to reach its end, so a refused licence must not end
            ' the process.
            Assert.Contains("KINDER 0", r.Ausgabe)
            Assert.True(r.BisZumEnde, r.Ausgabe)
        End Using
    End Sub

    ' Job 7, the century rule and the empty date.
    <Theory>
    <InlineData("miVerarbeitungsdatum", "01.02.41", "OK", "01.02.1941|19410201")>
    <InlineData("BarButtonItemVerarbeitungsdatum", "01.02.40", "OK", "01.02.2040|20400201")>
    <InlineData("BarButtonItemVerardat", "15.03.2024", "OK", "15.03.2024|20240315")>
    <InlineData("miVerarbeitungsdatum", "01.02.41", "Abbrechen", Nothing)>
    <InlineData("miVerarbeitungsdatum", "", "OK", "|")>
    Public Sub Verarbeitungsdatum_bekommt_sein_Jahrhundert(punkt As String, eingabe As String, knopf As String, erwartet As String)
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Verarbeitungsdatum, "TEST_PUNKT=" & punkt, "TEST_EINGABE=" & eingabe, "TEST_KNOPF=" & knopf)
            Assert.Contains("DIALOG " & Date.Today.ToString("dd.MM.yyyy"), r.Ausgabe)
            ' A null expectation stands for cancelling, where the date must stay today's in both
            ' formats.
            Assert.Contains("DATUM " & If(erwartet, Date.Today.ToString("dd.MM.yyyy|yyyyMMdd")), r.Ausgabe)
        End Using
    End Sub

    ' Job 8: the application menu.
    <Theory>
    <InlineData("miSystemInformationen", "FENSTER Systeminformationen: [^\n]*\n[^\n]*\nDorrinexAppListenassistent\n[^\n]*/DorrinexAppListenassistent\.exe\n")>
    <InlineData("miIndexAufbau", "FENSTER Index-Aufbau: ")>
    <InlineData("SimpleButtonOptionen", "FENSTER Optionen: ")>
    Public Sub Anwendungsmenue_oeffnet_seine_Dialoge(punkt As String, erwartet As String)
        Using p As New Programmordner
            Assert.Matches(erwartet, p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=" & punkt).Ausgabe)
        End Using
    End Sub

    ' Job 8: Beenden ends the process at once, without the closing steps.
    <Fact>
    Public Sub Beenden_beendet_den_Prozess()
        Using p As New Programmordner
            ' The program window must appear, but the run must not reach its end, and the exit
            ' code must still be 0.
            Dim r = p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=SimpleButtonBeenden")
            Assert.Contains("FENSTER DORRINEX Listenassistent", r.Ausgabe)
            Assert.False(r.BisZumEnde)
            Assert.Equal(0, r.Code)
            ' No MenuHw.xml is left behind, which shows the closing steps that write the layout
            ' did not run.
            Assert.False(File.Exists(Path.Combine(p.Ordner, "MenuHw.xml")))
        End Using
    End Sub

    ' Job 9: arranging the module windows and the window list.
    <Fact>
    Public Sub Fenster_anordnen_und_aus_der_Liste_aktivieren()
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Fenster).Ausgabe
            Assert.Contains("miBarMdiChildNebeneinander nebeneinander" & vbLf & "miBarMdiChildUntereinander untereinander" & vbLf & "miBarMdiChildUeberlappend versetzt" & vbLf, r)
            ' The window list is expected in opening order, and Feldattribute is active because it
            ' was opened last.
            Assert.Contains("LISTE Listenassistent Sichten - 1,Listenassistent Feldattribute - 1 AKTIV Listenassistent Feldattribute - 1", r)
            Assert.Contains("AKTIV Listenassistent Sichten - 1" & vbLf, r)
        End Using
    End Sub

    ' Job 10: the insert-direction image, CapsLock and NumLock following the keyboard on clicks and key presses.
    <Fact>
    Public Sub Statusleiste_folgt_der_Tastatur()
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Statusleiste)
            ' The image index is expected to change from 109 to 110 between the two clicks.
            Assert.Contains("RICHTUNG 109,110", r.Ausgabe)
            Assert.Contains("KLICK bbiCapsLock True True", r.Ausgabe)
            Assert.Contains("KLICK bbiNumLock True True", r.Ausgabe)
            Assert.Contains("TASTE True True", r.Ausgabe)
        End Using
    End Sub

    ' Job 11: the help, from the Hilfe item and from F1. The page-header item sends F1 with
    ' SendKeys, which Mono 6.8 on X11 delivers as the key P, so F1 is pressed as the X server sends it.
    <Theory>
    <InlineData("BarButtonItemHilfe")>
    <InlineData("F1")>
    Public Sub Hilfe_zeigt_die_Hilfedatei_des_Listenassistenten(punkt As String)
        Using p As New Programmordner
            ' The help window must show the XML help file, starting with its declaration and the
            ' program name.
            Assert.Matches("FENSTER Hilfe - dorrinex_listenassistent\.xml: [^\n]*\n<\?xml[^\n]*\n<Hilfe>\n  <Programm>DORRINEX Listenassistent</Programm>",
                           p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=" & punkt).Ausgabe)
        End Using
    End Sub

    ' Job 12: the handlers of items the designer leaves out of every page; PLZ import only for an administrator.
    <Theory>
    <InlineData("BarButtonItemPLZImport", "ADMIN", "FENSTER PLZ-Import: ")>
    <InlineData("BarButtonItemPLZImport", "MEIER", "Diese Funktion kann nur mit dem Benutzer ""Admin"" aufgerufen werden.")>
    <InlineData("misOnlineZugangsdaten", "ADMIN", "FENSTER Online-Zugangsdaten: ")>
    <InlineData("miRechnungsAusgangsListeProtokolle", "ADMIN", "FENSTER Rechnungsausgangsliste Protokolle: ")>
    <InlineData("miDatanormBildZuweisen", "ADMIN", "FENSTER Datanorm-Bild zuweisen: ")>
    Public Sub Ausgeblendete_Menuepunkte_oeffnen_ihre_Dialoge(punkt As String, benutzer As String, erwartet As String)
        Using p As New Programmordner
            ' Each user logs in with their own password. MEIER gets the right and report folder
            ' from Menuepunkt, so the only difference is the admin check.
            Dim r = p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=" & punkt, "TEST_BENUTZER=" & benutzer, "TEST_PASSWORT=" & If(benutzer = "MEIER", "meier", "geheim"))
            Assert.Contains(erwartet, r.Ausgabe)
            Assert.True(r.BisZumEnde, r.Ausgabe)
        End Using
    End Sub

End Class
