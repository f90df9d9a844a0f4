' Stand-in for the maker's framework: the login and date dialogs (small working replacements),
' and plain stand-ins for the framework's tool windows, modal dialogs, splash, PLZ import and
' setup functions: each is a window that says what it is and lets the program go on.
Imports Dorrinex.StandIn

Namespace Dorrinex.StandIn

    ''' <summary>A plain stand-in window: its title and a line that says what it stands in for.</summary>
    Public Class StandInFenster
        Inherits Form

        Public Sub New(titel As String, ParamArray zeilen As String())
            Text = titel
            ClientSize = New Size(480, 200)
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(New Label With {.Name = "Beschreibung", .Dock = DockStyle.Fill, .Padding = New Padding(12),
                .Text = "Stand-in für """ & titel & """ des DORRINEX-Frameworks." & vbCrLf & String.Join(vbCrLf, zeilen)})
            Dim ok As New Button With {.Name = "OK", .Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            AddHandler ok.Click, Sub() Close()
            Controls.Add(ok)
            AcceptButton = ok
        End Sub

        ''' <summary>Shows a plain stand-in dialog modally.</summary>
        Public Shared Sub Zeige(titel As String, ParamArray zeilen As String())
            Using f As New StandInFenster(titel, zeilen)
                f.ShowDialog()
            End Using
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.HW.Allgemein.LoginDialog

    ''' <summary>The login dialog: user, password, server and database.</summary>
    Public Class Login
        Inherits Form

        Private ReadOnly _felder As New Dictionary(Of String, TextBox)
        Public Property ApplicationName As String = ""
        Public Property UseSavedNames As Boolean

        Public Sub New()
            ClientSize = New Size(320, 190)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            Dim y As Integer = 12
            For Each feld In {"Benutzer", "Passwort", "Server", "Datenbank"}
                Controls.Add(New Label With {.Text = feld, .Location = New Point(12, y + 3), .Width = 90})
                _felder(feld) = New TextBox With {.Name = feld, .Location = New Point(110, y), .Width = 195, .UseSystemPasswordChar = feld = "Passwort"}
                Controls.Add(_felder(feld))
                y += 30
            Next
            Dim ok As New Button With {.Name = "OK", .Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(140, y + 10)}
            Dim abbrechen As New Button With {.Name = "Abbrechen", .Text = "Abbrechen", .DialogResult = DialogResult.Cancel, .Location = New Point(225, y + 10)}
            Controls.AddRange({ok, abbrechen})
            AcceptButton = ok
            CancelButton = abbrechen
        End Sub

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property User As String
            Get
                Return _felder("Benutzer").Text
            End Get
            Set(value As String)
                _felder("Benutzer").Text = value
            End Set
        End Property

        Public Property Password As String
            Get
                Return _felder("Passwort").Text
            End Get
            Set(value As String)
                _felder("Passwort").Text = value
            End Set
        End Property

        Public Property Server As String
            Get
                Return _felder("Server").Text
            End Get
            Set(value As String)
                _felder("Server").Text = value
            End Set
        End Property

        Public Property DB As String
            Get
                Return _felder("Datenbank").Text
            End Get
            Set(value As String)
                _felder("Datenbank").Text = value
            End Set
        End Property

        ''' <summary>With UseSavedNames the names last confirmed under ApplicationName are offered.</summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            If UseSavedNames Then
                For Each feld In {"Benutzer", "Server", "Datenbank"}
                    _felder(feld).Text = GetSetting(ApplicationName, "Anmeldung", feld, _felder(feld).Text)
                Next
            End If
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            If UseSavedNames AndAlso DialogResult = DialogResult.OK Then
                For Each feld In {"Benutzer", "Server", "Datenbank"}
                    SaveSetting(ApplicationName, "Anmeldung", feld, _felder(feld).Text)
                Next
            End If
            MyBase.OnFormClosed(e)
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.Com.Allgemein

    ''' <summary>The date dialog: TextEditDatum holds the date, OK and Datum what the user confirmed.</summary>
    Public Class ZeitSetzen
        Inherits Form

        Public ReadOnly TextEditDatum As New TextBox With {.Name = "TextEditDatum", .Location = New Point(12, 12), .Width = 200}
        Public Property OK As Boolean
        Public Property Datum As String = ""

        Public Sub New()
            Text = "Verarbeitungsdatum"
            ClientSize = New Size(230, 80)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            Dim ok As New Button With {.Name = "OK", .Text = "OK", .Location = New Point(50, 45)}
            Dim abbrechen As New Button With {.Name = "Abbrechen", .Text = "Abbrechen", .DialogResult = DialogResult.Cancel, .Location = New Point(135, 45)}
            AddHandler ok.Click, Sub()
                                     Me.OK = True
                                     Datum = TextEditDatum.Text
                                     Close()
                                 End Sub
            Controls.AddRange({TextEditDatum, ok, abbrechen})
            AcceptButton = ok
            CancelButton = abbrechen
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.COM.Allgemein.AllgemeineForms

    Public Class NeueDialogeXtraForm : Inherits StandInFenster
        Public Sub New()
            MyBase.New("Umschalten Dialoge Alt/Neu")
        End Sub
    End Class

    Public Class FrmGDPdu : Inherits StandInFenster
        Public Sub New()
            MyBase.New("Datenüberlassung Finanzamt")
        End Sub
    End Class

    Public Class BelegeStammdatenLoeschenArchivieren : Inherits StandInFenster
        Public Sub New()
            MyBase.New("Belege/Stammdaten löschen - archivieren")
        End Sub
    End Class

    Public Class WiederherstellenBelege : Inherits StandInFenster
        Public Sub New()
            MyBase.New("Wiederherstellen gelöschter Belege")
        End Sub
    End Class

    Public Class FrmAktualisiereArtikel : Inherits StandInFenster
        Public Sub New()
            MyBase.New("Aktualisiere Preise Artikelstamm")
        End Sub
    End Class

    Public Class FrmArtikelLager : Inherits StandInFenster
        Public Sub New()
            MyBase.New("Artikel auf Lager")
        End Sub
    End Class

    Public Class XtraFormDBServices : Inherits StandInFenster
        Public Sub New()
            MyBase.New("DB-Service")
        End Sub
    End Class

    Public Class MengeneinheitenKorrektur : Inherits StandInFenster
        Public Sub New()
            MyBase.New("Mengeneinheiten korrigieren")
        End Sub
    End Class

    Public Class XtraFormGeloeschteArtikel : Inherits StandInFenster
        Public Sub New()
            MyBase.New("Artikel löschen")
        End Sub
    End Class

    Public Class DiverseNacharbeiten : Inherits StandInFenster
        Public Property AppObj As Object
        Public Sub New()
            MyBase.New("Diverse Nacharbeiten")
        End Sub
    End Class

    Public Class KorrigiereLL : Inherits StandInFenster
        Public Property AppObj As Object
        Public Sub New()
            MyBase.New("Anpassungen List & Label für Bilddruck")
        End Sub
    End Class

    Public Class frmStep1 : Inherits StandInFenster
        Public Sub New(schritt As Integer, datei As String, tabelle As String)
            MyBase.New("Import Stammdaten", "Schritt " & schritt)
        End Sub
    End Class

    Public Class AufrufModaleDialoge
        Implements IDisposable

        Public Sub showOptionsDialogHW(Optional kategorie As String = "")
            StandInFenster.Zeige("Optionen", kategorie)
        End Sub

        ''' <summary>Shows the values it gets.</summary>
        Public Sub showSystemInformationen(ParamArray werte As String())
            StandInFenster.Zeige("Systeminformationen", werte)
        End Sub

        Public Sub showOnlineZugangsdaten(lieferant As String)
            StandInFenster.Zeige("Online-Zugangsdaten", lieferant)
        End Sub

        Public Sub showIndexAufbau(automatisch As Boolean)
            StandInFenster.Zeige("Index-Aufbau")
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Enum enInstallationsart
        LocalInstallation
        NetzwerkInstallation_Server
        NetzwerkInstallation_Client
    End Enum

    ''' <summary>The setup data, kept as VB settings ("ADHandwerk 2000", section "Setup").</summary>
    Public Class StartBasisFunctionen
        Private Const cApp As String = "ADHandwerk 2000"
        Public Property Setup_Installationsart As enInstallationsart
        Public Property isSetup_Installationsart_Vorhanden As Boolean
        Public Property SetupAction As Boolean
        Public Property isSetupAction_vorhanden As Boolean
        Public Property SetupPfad As String = ""
        Public Property isSetupPfad_vorhanden As Boolean

        Public Sub check_SetupInstallationsart()
            Dim wert = GetSetting(cApp, "Setup", "Installationsart", "")
            isSetup_Installationsart_Vorhanden = wert <> ""
            If isSetup_Installationsart_Vorhanden Then Setup_Installationsart = CType(CInt(wert), enInstallationsart)
        End Sub

        ''' <summary>The stand-in's database server is always this machine: a local installation.</summary>
        Public Sub Ermittle_SetupInstallationsart()
            Setup_Installationsart = enInstallationsart.LocalInstallation
        End Sub

        Public Sub check_SetupAction()
            Dim wert = GetSetting(cApp, "Setup", "SetupAction", "")
            isSetupAction_vorhanden = wert <> ""
            If isSetupAction_vorhanden Then SetupAction = CBool(wert)
        End Sub

        Public Sub check_SetupPfad(mitPruefung As Boolean)
            SetupPfad = GetSetting(cApp, "Setup", "SetupPfad", "")
            isSetupPfad_vorhanden = SetupPfad <> ""
        End Sub

        Public Sub Dialog_SetupParameter(modus As Integer, aktion As Boolean, pfad As String)
            StandInFenster.Zeige("Setup-Parameter", "Installationsart: " & Setup_Installationsart.ToString(), "SetupAction: " & aktion, "SetupPfad: " & pfad)
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.COM.Allgemein.DorrinexPLZ

    Public Class PLZManager
        Public Sub Init(mitMeldung As Boolean)
        End Sub

        Public Sub PlzImportieren()
            StandInFenster.Zeige("PLZ-Import")
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.HW.Allgemein.AllgemeineFormsHW

    Public Class AufrufModaleDialoge
        Public Sub ShowBilderZuweisen()
            StandInFenster.Zeige("Datanorm-Bild zuweisen")
        End Sub

        Public Sub ShowRechnungsausgangslisteProtokolle()
            StandInFenster.Zeige("Rechnungsausgangsliste Protokolle")
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.HW.Allgemein.DorrinexSplash

    Public Class XtraFormSplash : Inherits StandInFenster
        Public Sub New()
            MyBase.New("DORRINEX wird gestartet")
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.HW.userControls.StandardOPLoeschen

    Public Class TestForm : Inherits StandInFenster
        Public Sub New()
            MyBase.New("OP's löschen")
        End Sub
    End Class

End Namespace
