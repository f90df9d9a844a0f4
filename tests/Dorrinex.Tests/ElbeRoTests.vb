Imports Microsoft.Win32
Imports Xunit
Imports Dorrinex.App.ElbeRo

''' <summary>002 ElbeRo: login, the tray monitor, its settings popup and the saved login.</summary>
Public Class ElbeRoTests

    ''' <summary>
    ''' These are the registry application and section where SaveSetting and GetSetting keep the
    ''' program's saved login and settings. The scenarios read and write them directly, to set up or
    ''' check what the program stored.
    ''' </summary>
    Private Const cApp As String = "ADHandwerk 2000"
    Private Const cSection As String = "NotfallAuftrag"

#Region "Scenarios (child process)"

    ''' <summary>
    ''' Stores a login as if an earlier run had saved it, so the program starts without asking for
    ''' one. The key names, including " Server" with its leading space, are the ones
    ''' MeldeGespeichert reads back.
    ''' </summary>
    Private Shared Sub Speichere(server As String, datenbank As String, benutzer As String, passwort As String)
        SaveSetting(cApp, cSection, " Server", server)
        SaveSetting(cApp, cSection, "Datenbank", datenbank)
        SaveSetting(cApp, cSection, "Benutzer", benutzer)
        SaveSetting(cApp, cSection, "Passwort", passwort)
    End Sub

    ''' <summary>
    ''' Logs the settings popup's six fields in a fixed order, joined by "|": check boxes as True or
    ''' False, the rest as their text. After a first start with ADMIN/geheim this gives
    ''' "(local)|HW|ADMIN|geheim|10|False".
    ''' </summary>
    Private Shared Sub MeldePopup(f As Form)
        Melde("POPUP " & String.Join("|", {"TextBoxServer", "TextBoxDatenbank", "TextBoxBenutzer", "TextBoxPasswort", "NumericUpDownIntervall", "CheckBoxWindowsStart"}.
            Select(Function(n) If(TypeOf Feld(f, n) Is CheckBox, CType(Feld(f, n), CheckBox).Checked.ToString(), Feld(f, n).Text))))
    End Sub

    ''' <summary>
    ''' Logs the six stored values in the same order, with missing ones as empty. The tests check
    ''' that the password slot is filled but never holds the typed "geheim".
    ''' </summary>
    Private Shared Sub MeldeGespeichert()
        Melde("GESPEICHERT " & String.Join("|", {" Server", "Datenbank", "Benutzer", "Passwort", "WindowsStart", "Intervall"}.Select(Function(n) GetSetting(cApp, cSection, n, ""))))
    End Sub

    ''' <summary>
    ''' Each scenario registers its handlers with Bei and ImTray before calling
    ''' AufrufFTPLookUp.Main. Main runs the program's message loop, and during it Kind's timer finds
    ''' the windows and the tray icon and runs those handlers.
    ''' </summary>
    Public Shared Sub ErsterStart()
        Bei("Anmeldung", Sub(f) Anmelden(f, "ADMIN", "geheim"))
        ImTray(Sub(icon)
                   MeldeGespeichert()
                   ' ReportDBTemplateDir and the DBPfad setting of section STANDARD are expected
                   ' to agree; both are ".\Daten\Berichte" on a first start.
                   Melde("BERICHTE " & AufrufFTPLookUp.AppObj.ReportDBTemplateDir & " DBPFAD " & GetSetting(cApp, "STANDARD", "DBPfad", ""))
                   Melde("RECHTEDATUM " & AufrufFTPLookUp.AppObj.MitRightDate)
                   Melde("FIRMA " & AufrufFTPLookUp.AppObj.HW.FirmendatenHW.MitArtikelstammHW & " IMPORT '" & AufrufFTPLookUp.AppObj.HW.FirmendatenHW.ImportDir & "'")
                   ' Schluss ends the process here, so Main never returns and the program is not
                   ' closed through its own menu.
                   Schluss()
               End Sub)
        AufrufFTPLookUp.Main()
    End Sub

    ''' <summary>
    ''' Needs a program folder in which ErsterStart already saved a login. No handler answers a
    ''' login dialog, and the test checks that none appears.
    ''' </summary>
    Public Shared Sub NaechsterStart()
        ImTray(Sub(icon)
                   Melde("ANGEMELDET " & AufrufFTPLookUp.AppObj.User & " " & AufrufFTPLookUp.AppObj.DBName)
                   ' Logs the settings the program read at start; the tests compare them with what
                   ' the popup saved in the previous run.
                   Melde("EINSTELLUNGEN " & _server & "|" & _intervall & "|" & _winStart)
                   Schluss()
               End Sub)
        AufrufFTPLookUp.Main()
    End Sub

    Public Shared Sub GespeicherteAnmeldung()
        ' The Parameter values come from the TEST_ environment variables that the theory passes to
        ' Lauf.
        Speichere(Parameter("SERVER"), Parameter("DATENBANK"), Parameter("BENUTZER"), Parameter("PASSWORT"))
        ' OHNE names an element of the sample database to delete before the start. Removing
        ' "Firmendaten" makes the login fail with "Sequence contains no elements".
        If Parameter("OHNE") <> "" Then Datenbank(Sub(db) db.Element(Parameter("OHNE")).Remove())
        ImTray(Sub(icon)
                   MeldeGespeichert()
                   ' Registered before the tray click because the click opens the popup. The
                   ' handler cancels the popup, so nothing stored changes.
                   Bei("DORRINEX-Mobile", Sub(f)
                                                   MeldePopup(f)
                                                   CType(Feld(f, "CancelFormButton"), Button).PerformClick()
                                               End Sub)
                   TrayKlick(icon, "Einstellungen")
                   Schluss()
               End Sub)
        AufrufFTPLookUp.Main()
    End Sub

    Public Shared Sub Abbrechen()
        ' Cancels the login dialog. The test then expects exit code 0 without the scenario
        ' reaching its end.
        Bei("Anmeldung", Sub(f) CType(Feld(f, "Abbrechen"), Button).PerformClick())
        AufrufFTPLookUp.Main()
    End Sub

    Public Shared Sub Einstellungen()
        ImTray(Sub(icon)
                   Bei("DORRINEX-Mobile", Sub(f)
                                                   MeldePopup(f)
                                                   Feld(f, "TextBoxServer").Text = "localhost"
                                                   Feld(f, "TextBoxPasswort").Text = "geheim"
                                                   CType(Feld(f, "NumericUpDownIntervall"), NumericUpDown).Value = 25
                                                   CType(Feld(f, "CheckBoxWindowsStart"), CheckBox).Checked = True
                                                   ' With KNOPF "Enter" the key goes to the server box.
                                                   ' SendKeys needs an active window, which Aktiviere
                                                   ' provides under Xvfb, and the tests expect Enter to
                                                   ' save just as the Save button does.
                                                   If Parameter("KNOPF") = "Enter" Then
                                                       Feld(f, "TextBoxServer").Select()
                                                       Aktiviere(f)
                                                       SendKeys.Send("{ENTER}")
                                                   Else
                                                       ' "Speichern" clicks SaveButton; any other value,
                                                       ' such as "Abbrechen", clicks CancelFormButton.
                                                       CType(Feld(f, If(Parameter("KNOPF") = "Speichern", "SaveButton", "CancelFormButton")), Button).PerformClick()
                                                   End If
                                               End Sub)
                   ' TrayKlick returns only once the popup is closed, so the stored values logged
                   ' next already show the outcome: "localhost|HW|ADMIN|…|1|25" after saving, and
                   ' "(local)|HW|ADMIN|…|0|10" after cancelling.
                   TrayKlick(icon, "Einstellungen")
                   MeldeGespeichert()
                   Using run = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                       ' The ?. operator and If(..., "") log an empty value when the Run key or
                       ' its entry is missing. After saving with the box checked, the tests expect
                       ' the value to begin with a quote.
                       Melde("AUTOSTART " & If(run?.GetValue("Dorrinex-Mobile Auftragsüberwachung"), "").ToString())
                   End Using
                   Schluss()
               End Sub)
        AufrufFTPLookUp.Main()
    End Sub

    Public Shared Sub Beenden()
        ' There is no Schluss here: the program must end itself through its Beenden menu entry,
        ' with exit code 0.
        ImTray(Sub(icon)
                   Melde("BEENDEN")
                   TrayKlick(icon, "Beenden")
               End Sub)
        AufrufFTPLookUp.Main()
    End Sub

    Public Shared Sub WindowsStartText()
        ' Writes the raw text as WindowsStart and exits at the login dialog, so only how the
        ' program reads the value is checked: "" and " 0 " give False, "1" and "ja" give True.
        SaveSetting(cApp, cSection, "WindowsStart", Parameter("TEXT"))
        Bei("Anmeldung", Sub(f)
                             Melde("WINSTART " & _winStart)
                             Schluss()
                         End Sub)
        AufrufFTPLookUp.Main()
    End Sub

    Public Shared Sub Berichtsverzeichnis()
        Dim ordner = Parameter("GESPEICHERT")
        ' GESPEICHERT overwrites the TemplateDB user option of the sample database before the
        ' start.
        If ordner <> "" Then Datenbank(Sub(db) db.<Benutzeroption>.First(Function(o) o.@Bezeichnung = "TemplateDB").Value = ordner)
        ' Creates a folder "Nur" holding BerichtellOrg/Standard.Bel beside the program; the theory
        ' expects choosing "Nur" to be accepted as a report folder.
        IO.Directory.CreateDirectory("Nur/BerichtellOrg")
        IO.File.WriteAllText("Nur/BerichtellOrg/Standard.Bel", "")
        Dim wahl = Parameter("WAHL")
        ' With WAHL, the folder dialog is given its full path. Without WAHL, the dialog is
        ' cancelled through the private fields of Mono's folder dialog.
        If wahl <> "" Then Bei("Browse For Folder", Sub(f) Ordnerwahl(f, IO.Path.GetFullPath(wahl)))
        If wahl = "" Then Bei("Browse For Folder", Sub(f) CType(Privat(Privat(f, "owner"), "cancelButton"), Button).PerformClick())
        Bei("Anmeldung", Sub(f) Anmelden(f, "ADMIN", "geheim"))
        ImTray(Sub(icon)
                   Melde("BERICHTE '" & AufrufFTPLookUp.AppObj.ReportDBTemplateDir & "' DBPFAD '" & GetSetting(cApp, "STANDARD", "DBPfad", "") & "'")
                   ' Logs the stored option after the run, to show whether a chosen folder was
                   ' written back.
                   Datenbank(Sub(db) Melde("OPTION '" & db.<Benutzeroption>.First(Function(o) o.@Bezeichnung = "TemplateDB").Value & "'"))
                   Schluss()
               End Sub)
        AufrufFTPLookUp.Main()
    End Sub

#End Region

    <Fact>
    Public Sub Erster_Start_meldet_an_speichert_und_zeigt_das_Tray()
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf ErsterStart)
            ' These are the login dialog's default values: empty user and password, server (local)
            ' and database HW.
            Assert.Contains("FENSTER Anmeldung Dorrinex-Mobile Auftragsüberwachung: Benutzer |  | Passwort |  | Server | (local) | Datenbank | HW", r.Ausgabe)
            Assert.Contains("TRAY Dorrinex-Mobile Auftragsüberwachung sichtbar True", r.Ausgabe)
            ' The stored password slot is checked as filled, but the next assertion rules out the
            ' plain "geheim".
            Assert.Contains("GESPEICHERT (local)|HW|ADMIN|", r.Ausgabe)
            Assert.DoesNotContain("GESPEICHERT (local)|HW|ADMIN|geheim|", r.Ausgabe)
            Assert.Contains("BERICHTE .\Daten\Berichte DBPFAD .\Daten\Berichte", r.Ausgabe)
            Assert.Contains("RECHTEDATUM False", r.Ausgabe)
            Assert.Contains("FIRMA True IMPORT ''", r.Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub Naechster_Start_nimmt_die_gespeicherte_Anmeldung()
        Using p As New Programmordner
            p.Lauf(AddressOf ErsterStart)
            Dim r = p.Lauf(AddressOf NaechsterStart)
            Assert.DoesNotContain("FENSTER Anmeldung", r.Ausgabe)
            Assert.Contains("ANGEMELDET ADMIN HW", r.Ausgabe)
        End Using
    End Sub

    <Theory>
    <InlineData("XX", "ADMIN", "geheim", "", "Es konnte keine Verbindung hergestellt werden. Prüfen Sie die Zugangsdaten!")>
    <InlineData("HW", "ADMIN", "falsch", "", "Der Benutzer ADMIN ist nicht bekannt oder das Passwort ist falsch")>
    <InlineData("HW", "MEIER", "meier", "", "Sie haben nicht das Recht das Programm Handwerk zu starten.")>
    <InlineData("HW", "ADMIN", "geheim", "Firmendaten", "Sequence contains no elements")>
    Public Sub Keine_Verbindung_Abweisung_oder_Fehler_beendet_das_Programm(datenbank As String, benutzer As String, passwort As String, ohne As String, meldung As String)
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf GespeicherteAnmeldung, "TEST_SERVER=(local)", "TEST_DATENBANK=" & datenbank, "TEST_BENUTZER=" & benutzer, "TEST_PASSWORT=" & passwort, "TEST_OHNE=" & ohne)
            Assert.Contains(meldung, r.Ausgabe)
            Assert.DoesNotContain("TRAY", r.Ausgabe)
            Assert.False(r.BisZumEnde)
            ' This applies only to the three rejected logins: a further run must show the login
            ' dialog again, so the rejected saved login no longer skips it.
            If ohne = "" Then Assert.Contains("FENSTER Anmeldung", p.Lauf(AddressOf Abbrechen).Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub Abbrechen_im_Anmeldedialog_beendet_das_Programm()
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Abbrechen)
            Assert.Contains("FENSTER Anmeldung", r.Ausgabe)
            Assert.DoesNotContain("TRAY", r.Ausgabe)
            Assert.False(r.BisZumEnde)
            Assert.Equal(0, r.Code)
        End Using
    End Sub

    <Theory>
    <InlineData("Speichern")>
    <InlineData("Enter")>
    Public Sub Einstellungen_speichern_und_der_naechste_Start_liest_sie(knopf As String)
        Using p As New Programmordner
            p.Lauf(AddressOf ErsterStart)
            Dim r = p.Lauf(AddressOf Einstellungen, "TEST_KNOPF=" & knopf)
            ' The popup shows the password as typed, although the stored value differs from it.
            Assert.Contains("POPUP (local)|HW|ADMIN|geheim|10|False", r.Ausgabe)
            ' The password slot may hold any non-empty text without "|"; WindowsStart must be "1"
            ' and the interval 25.
            Assert.Matches("GESPEICHERT localhost\|HW\|ADMIN\|[^|\n]+\|1\|25", r.Ausgabe)
            Assert.DoesNotContain("GESPEICHERT localhost|HW|ADMIN|geheim|", r.Ausgabe)
            Assert.Contains("AUTOSTART """, r.Ausgabe)
            Assert.Contains("EINSTELLUNGEN localhost|25|True", p.Lauf(AddressOf NaechsterStart).Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub Einstellungen_abbrechen_laesst_sie()
        Using p As New Programmordner
            p.Lauf(AddressOf ErsterStart)
            Dim r = p.Lauf(AddressOf Einstellungen, "TEST_KNOPF=Abbrechen")
            Assert.Matches("GESPEICHERT \(local\)\|HW\|ADMIN\|[^|\n]+\|0\|10", r.Ausgabe)
            ' After cancelling, the Run entry is expected to be empty, so the line ends right
            ' after "AUTOSTART ".
            Assert.Contains("AUTOSTART " & vbLf, r.Ausgabe)
            Assert.Contains("EINSTELLUNGEN (local)|10|False", p.Lauf(AddressOf NaechsterStart).Ausgabe)
        End Using
    End Sub

    <Fact>
    Public Sub Beenden_beendet_das_Programm()
        Using p As New Programmordner
            p.Lauf(AddressOf ErsterStart)
            Dim r = p.Lauf(AddressOf Beenden)
            Assert.Contains("BEENDEN", r.Ausgabe)
            Assert.False(r.BisZumEnde)
            Assert.Equal(0, r.Code)
        End Using
    End Sub

    <Theory>
    <InlineData("", False)>
    <InlineData(" 0 ", False)>
    <InlineData("1", True)>
    <InlineData("ja", True)>
    Public Sub WindowsStart_ist_nur_bei_leer_oder_0_aus(text As String, erwartet As Boolean)
        Using p As New Programmordner
            Assert.Contains("WINSTART " & erwartet, p.Lauf(AddressOf WindowsStartText, "TEST_TEXT=" & text).Ausgabe)
        End Using
    End Sub

    <Theory>
    <InlineData(".\Daten\Berichte\REPHW.ADP", "", "", "BERICHTE '.\Daten\Berichte' DBPFAD '.\Daten\Berichte'", "OPTION '.\Daten\Berichte'")>
    <InlineData(".\Daten", "Daten/Berichte", "", "/Daten/Berichte\' DBPFAD '", "/Daten/Berichte\'")>
    <InlineData(".\Daten", "Nur", "", "/Nur\' DBPFAD '", "/Nur\'")>
    <InlineData(".\Daten", "Daten", "Es existiert kein Berichtsverzeichnis im Verzeichnis: ", "BERICHTE '' DBPFAD ''", "OPTION '.\Daten'")>
    <InlineData(".\Daten", "", "Kein Berichtsverzeichnis eingegeben", "BERICHTE '' DBPFAD ''", "OPTION '.\Daten'")>
    Public Sub Berichtsverzeichnis_gespeichert_gewaehlt_oder_abgelehnt(gespeichert As String, wahl As String, meldung As String, berichte As String,gespeichertNachher As String)
        Using p As New Programmordner
            Dim r = p.Lauf(AddressOf Berichtsverzeichnis, "TEST_GESPEICHERT=" & gespeichert, "TEST_WAHL=" & wahl)
            Assert.Contains(meldung, r.Ausgabe)
            Assert.Contains(berichte, r.Ausgabe)
            Assert.Contains(gespeichertNachher, r.Ausgabe)
        End Using
    End Sub

End Class
