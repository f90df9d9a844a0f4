Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Dorrinex.App.TelteRex

''' <summary>003 TelteRex: its start through My.Application, and the ribbon commands of TelteRexMain.</summary>
Public Class TelteRexTests

#Region "Scenarios (child process)"

    ''' <summary>Starts TelteRex as Mono does: My.Application's Main; logs in with TEST_BENUTZER/TEST_PASSWORT.</summary>
    Private Shared Sub Starte(hauptfenster As Action(Of Form))
        ' Parameter can give Nothing, and only then do the credentials fall back to ADMIN and
        ' geheim. The Start test sets no TEST_ variables and expects its status line to begin with
        ' ADMIN, so this default pair must log in.
        Bei("Anmeldung", Sub(f) Anmelden(f, If(Parameter("BENUTZER"), "ADMIN"), If(Parameter("PASSWORT"), "geheim"), datenbank:=Parameter("DATENBANK")))
        ' Registered before Main is invoked, because Main does not return while the application
        ' runs. This handler is the only place the scenario body can reach the main window.
        Bei("TelteRex", Sub(f)
                            hauptfenster(f)
                            ' Closing the main form ends the application's run, so Main returns
                            ' and the child process can reach SZENARIO-ENDE, which BisZumEnde
                            ' checks.
                            f.Close()
                        End Sub)
        ' Main is looked up by reflection on the generated My.MyApplication type, with NonPublic
        ' in the flags because that type is not public. It gets an empty argument array, as a
        ' start with no command-line arguments would.
        GetType(TelteRexMain).Assembly.GetType("Dorrinex.App.TelteRex.My.MyApplication").
            GetMethod("Main", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, {New String() {}})
    End Sub

    ''' <summary>
    ''' Lists MDI children in their MdiChildren order. Tests append vbLf to the expected list, so an
    ''' extra or missing window fails the match. With no children the line is "KINDER " with a
    ''' trailing space.
    ''' </summary>
    Private Shared Sub MeldeKinder(f As Form)
        Melde("KINDER " & String.Join(",", f.MdiChildren.Select(Function(k) k.Name)))
    End Sub

    Public Shared Sub Start()
        Starte(Sub(f)
                   Melde("HAUPTFENSTER " & f.IsMdiContainer)
                   ' Each Status call reads one panel, joined by "|". The Start test expects user,
                   ' server.database/database, a dd.mm.yyyy date and a dotted time, in that order.
                   Melde("STATUS " & Status(f, "stiUser") & "|" & Status(f, "stiDatenbank") & "|" & Status(f, "stiDatum") & "|" & Status(f, "stiUhrzeit"))
                   ' The skin names are sorted so the reported line does not depend on menu order.
                   ' Expected: Dorrinex,Office Blau,Office Grau,Office Schwarz.
                   Melde("SKINS " & String.Join(",", CType(Eintraege(f).First(Function(i) i.Name = "misPaintStyle"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).OrderBy(Function(t) t)))
               End Sub)
    End Sub

    Public Shared Sub Werkzeugfenster()
        Starte(Sub(f)
                   ' Tag is used late-bound here; only this item gets its visibility forced to
                   ' Always before the clicks below.
                   Eintraege(f).First(Function(i) i.Name = "BarButtonItemMengenEKorr").Tag.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                   Dim namen = {"BarButtonItemIniDial", "BarButtonItemDataFinanz", "BarButtonItemBalArch", "BarButtonItemWiederherstellen", "BarButtonItemAktPreiseAtrStamm",
                                "BarButtonItemArtAufLager", "BarButtonItemArtikelLoeschen", "BarButtonItemDBService", "BarButtonItemNacharbeiten", "BarButtonItemLLAnpassung", "BarButtonItemMengenEKorr"}
                   ' Concat clicks each of the eleven items twice. The test expects exactly eleven
                   ' children, so a second click on an item must not open a second window.
                   For Each name In namen.Concat(namen)
                       Klick(f, name)
                   Next
                   MeldeKinder(f)
                   ' Only children that have an AppObj property are reported, each with whether it
                   ' holds the very same instance (Is) as AufrufTelteRex.AppObj. The test expects
                   ' DiverseNacharbeiten=True,KorrigiereLL=True.
                   Melde("APPOBJ " & String.Join(",", f.MdiChildren.Where(Function(k) k.GetType().GetProperty("AppObj") IsNot Nothing).
                       Select(Function(k) k.Name & "=" & (k.GetType().GetProperty("AppObj").GetValue(k) Is AufrufTelteRex.AppObj))))
               End Sub)
    End Sub

    Public Shared Sub ImportStammdaten()
        Starte(Sub(f)
                   Klick(f, "BarButtonItemImportST")
                   ' Single throws unless the first click opened exactly one child.
                   Dim erster = f.MdiChildren.Single()
                   ' A plain form named frmStep2 is added as a second MDI child. The repeated
                   ' click must then dispose it and the first child and leave one new child: NEU
                   ' True True True with KINDER frmStep1.
                   Dim schritt2 As New Form With {.Name = "frmStep2", .MdiParent = f}
                   schritt2.Show()
                   Klick(f, "BarButtonItemImportST")
                   MeldeKinder(f)
                   Melde("NEU " & (f.MdiChildren.Single() IsNot erster) & " " & erster.IsDisposed & " " & schritt2.IsDisposed)
               End Sub)
    End Sub

    Public Shared Sub Menuepunkt()
        ' A TEST_ANTWORT value is queued before the program starts; the Init test passes Ja or
        ' Nein.
        If Parameter("ANTWORT") IsNot Nothing Then Antworten.Enqueue(Parameter("ANTWORT"))
        ' TEST_SETUP holds NAME=Wert pairs separated by ";", stored under ADHandwerk 2000/Setup
        ' before the start. Empty entries are skipped, so "" stores nothing.
        ' "Installationsart=1;SetupAction=False" stores two values. A pair without "=" throws on
        ' index 1.
        For Each zeile In If(Parameter("SETUP"), "").Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
            SaveSetting("ADHandwerk 2000", "Setup", zeile.Split("="c)(0), zeile.Split("="c)(1))
        Next
        Starte(Sub(f)
                   Klick(f, Parameter("PUNKT"))
                   Warte(1500)
                   ' Scans /proc for processes whose cmdline names DorrinexSQLServerExplorer.exe,
                   ' so this only works where /proc exists. Entries without a cmdline file are
                   ' skipped.
                   Dim explorer = Directory.GetDirectories("/proc").Where(Function(d) File.Exists(Path.Combine(d, "cmdline")) AndAlso
                       File.ReadAllText(Path.Combine(d, "cmdline")).Contains("DorrinexSQLServerExplorer.exe")).Select(Function(d) CInt(Path.GetFileName(d))).ToList()
                   Melde("EXPLORER " & explorer.Count)
                   ' Found processes are killed so a started explorer does not outlive the
                   ' scenario.
                   explorer.ForEach(Sub(id) Process.GetProcessById(id).Kill())
               End Sub)
    End Sub

    Public Shared Sub Skin()
        Starte(Sub(f)
                   Dim menue = CType(Eintraege(f).First(Function(i) i.Name = "misPaintStyle"), ToolStripMenuItem)
                   ' The skin is chosen by its visible text, so a renamed entry makes First throw.
                   menue.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Office Grau").PerformClick()
                   menue.ShowDropDown()
                   ' Reports the active skin and the texts of all checked entries; the test
                   ' expects Office Grau alone in both places.
                   Melde("SKIN " & AufrufTelteRex.AppObj.Skin & " HAKEN " & String.Join(",", menue.DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Checked).Select(Function(i) i.Text)))
                   menue.HideDropDown()
               End Sub)
    End Sub

#End Region

    <Fact>
    Public Sub Start_meldet_an_und_zeigt_das_Hauptfenster()
        ' Each test works in its own fresh folder copy, which Dispose deletes, so settings from
        ' one test never reach another.
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Start)
            Assert.Contains("FENSTER Anmeldung DORRINEX TelteRex: Benutzer |  | Passwort |  | Server | (local) | Datenbank | HW", r.Ausgabe)
            Assert.Contains("HAUPTFENSTER True", r.Ausgabe)
            Assert.Matches("STATUS ADMIN\|\(local\)\.HW/HW\|\d\d\.\d\d\.\d{4}\|\d\d\.\d\d\.\d\d", r.Ausgabe)
            Assert.Contains("SKINS Dorrinex,Office Blau,Office Grau,Office Schwarz" & vbLf, r.Ausgabe)
            Assert.True(r.BisZumEnde, r.Ausgabe)
        End Using
    End Sub

    <Theory>
    <InlineData("ADMIN", "falsch", "HW", "Der Benutzer ADMIN ist nicht bekannt oder das Passwort ist falsch")>
    <InlineData("ADMIN", "geheim", "XX", "Es konnte keine Verbindung hergestellt werden. Prüfen Sie die Zugangsdaten!")>
    Public Sub Abweisung_meldet_und_oeffnet_kein_Hauptfenster(benutzer As String, passwort As String, datenbank As String, meldung As String)
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Start, "TEST_BENUTZER=" & benutzer, "TEST_PASSWORT=" & passwort, "TEST_DATENBANK=" & datenbank)
            Assert.Contains(meldung, r.Ausgabe)
            ' No HAUPTFENSTER line means the main-window handler never ran. BisZumEnde below shows
            ' that a refused login still returns from Main instead of ending the process.
            Assert.DoesNotContain("HAUPTFENSTER", r.Ausgabe)
            Assert.True(r.BisZumEnde, r.Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub Werkzeugfenster_oeffnen_jedes_nur_einmal()
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Werkzeugfenster)
            ' The order follows the click order in namen, though the window names differ from the
            ' item names.
            Assert.Contains("KINDER IniDial,Finanzamt,BelegeStammdatenLoeschenArchivieren,WiederherstellenBelege,FrmAktualisiereArtikel,FrmArtikelLager,GeloeschteArtikel,DBServicex,DiverseNacharbeiten,KorrigiereLL,MengenEKorr" & vbLf, r.Ausgabe)
            Assert.Contains("APPOBJ DiverseNacharbeiten=True,KorrigiereLL=True", r.Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub Import_Stammdaten_schliesst_die_Schritte_und_beginnt_neu()
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf ImportStammdaten)
            Assert.Contains("KINDER frmStep1" & vbLf, r.Ausgabe)
            Assert.Contains("NEU True True True", r.Ausgabe)
        End Using
    End Sub

    <Theory>
    <InlineData("ADMIN", "FENSTER PLZ-Import")>
    <InlineData("MEIER", "Diese Funktion kann nur mit dem Benutzer ""Admin"" aufgerufen werden.")>
    Public Sub PLZ_Import_nur_fuer_Administratoren(benutzer As String, erwartet As String)
        Using p As New Programmordner
            ' The password comes from the user name: ADMIN becomes admin, then geheim; MEIER
            ' becomes meier.
            Dim r = p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=BarButtonItemPLZ", "TEST_BENUTZER=" & benutzer, "TEST_PASSWORT=" & benutzer.ToLower().Replace("admin", "geheim"))
            Assert.Contains(erwartet, r.Ausgabe)
        End Using
    End Sub

    <Theory>
    <InlineData("Ja", True)>
    <InlineData("Nein", False)>
    Public Sub Init_einspielen_startet_den_SQL_Server_Explorer_nur_bei_Ja(antwort As String, gestartet As Boolean)
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=BarButtonItemInitEinspielen", "TEST_ANTWORT=" & antwort)
            Assert.Contains("in den ""DORRINEX SQL Server Explorer"" integriert", r.Ausgabe)
            ' Both answers must show the notice; only Ja leaves one explorer process, Nein leaves
            ' none.
            Assert.Contains("EXPLORER " & If(gestartet, 1, 0), r.Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub OPs_loeschen_zeigt_das_Formular_modal()
        Using p As New Programmordner
            Assert.Contains("FENSTER OP's löschen", p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=BarButtonItemOPKill").Ausgabe)
        End Using
    End Sub

    <Theory>
    <InlineData("MEIER", "", "Dieser Programmteil kann nur von einem Benutzer mit Administratorrechten ausgeführt werden.")>
    <InlineData("ADMIN", "", "Dieser Programmteil kann nur für einen Netzwerk-Arbeitsplatz gestartet werden.")>
    <InlineData("ADMIN", "SetupPfad=/srv/setup", "Installationsart: NetzwerkInstallation_Server" & vbLf & "SetupAction: True" & vbLf & "SetupPfad: /srv/setup")>
    <InlineData("ADMIN", "Installationsart=1;SetupAction=False", "Installationsart: NetzwerkInstallation_Server" & vbLf & "SetupAction: False" & vbLf & "SetupPfad: " & vbLf)>
    <InlineData("ADMIN", "Installationsart=x;SetupPfad=/srv/setup", "FENSTER ADHandwerk_TelteRex: Conversion from string ""x"" to type 'Integer' is not valid.")>
    Public Sub Setup_Optionen_nur_fuer_Administratoren_und_Netzwerkserver(benutzer As String, setup As String, erwartet As String)
        Using p As New Programmordner
            ' The cases differ only in user and stored Setup values. The last stores a non-numeric
            ' Installationsart and expects the conversion error shown in a window.
            Dim r = p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=BarButtonItemSetupOP", "TEST_SETUP=" & setup,
                           "TEST_BENUTZER=" & benutzer, "TEST_PASSWORT=" & benutzer.ToLower().Replace("admin", "geheim"))
            Assert.Contains(erwartet, r.Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub Skin_wird_aktiv_und_bekommt_den_Haken()
        Using p As New Programmordner
            ' The trailing vbLf ensures no second checked entry follows Office Grau.
            Assert.Contains("SKIN Office Grau HAKEN Office Grau" & vbLf, p.Lauf(AddressOf Skin).Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub Hilfe_zeigt_die_Hilfedatei_des_Programms()
        Using p As New Programmordner
            ' Lauf strips carriage returns, so \n matches each line break of the help file shown
            ' after the window title.
            Assert.Matches("FENSTER Hilfe - DORRINEX_Handwerk_TelteRex\.xml: [^\n]*\n<\?xml[^\n]*\n<Hilfe>\n  <Programm>TelteRex</Programm>",
                           p.Lauf(AddressOf Menuepunkt, "TEST_PUNKT=BarButtonItemHilfe").Ausgabe)
        End Using
    End Sub

End Class
