' Stand-in for the maker's framework: the application objects (ApplicationFactory, AppOjects,
' ApplicationObject with its HW objects and the window count check). Written from the callers.
Imports System.Xml.Linq
Imports Dorrinex.StandIn
Imports Dorrinex.Framework.Base
Imports Dorrinex.Base.HW.Allgemein.ApplicationObject
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen

Namespace Dorrinex.Framework.Base

    Public Class ApplicationFactory
        Private Shared _application As Object

        ''' <summary>Creates the application objects on the first call; later calls keep them.</summary>
        Public Shared Sub Create(Of T As New)()
            If _application Is Nothing Then _application = New T()
        End Sub

        Public Shared ReadOnly Property Application As Object
            Get
                Return _application
            End Get
        End Property
    End Class

End Namespace

Namespace Dorrinex.Base.Com.Allgemein.ApplicationObjects

    Public Class AppOjects
        Public Property Appobj As New ApplicationObject
        Public Property Benutzer As New Dorrinex.Base.Com.Manager.BenutzerManager.Benutzer
        Public Property RechteVerwaltung As New Dorrinex.Base.Com.Manager.Rechteverwaltungsmanager.RechteVerwaltung
        Public Property Printmanager As New Dorrinex.Base.HW.Manager.PrintManager.Printmanager
    End Class

End Namespace

Namespace Dorrinex.Base.HW.Allgemein.ApplicationObject

    Public Class ApplicationObject
        Public Property Name As String = ""
        Public Property FuerApplication As Integer
        Public Property AufrufAppObjVonVB6Exe As Boolean
        Public Property EXEDIR As String = ""
        Public Property Schnellstart As Boolean
        Public Property Heimarbeitsplatz As Boolean
        Public Property User As String = ""
        Public Property PasswordHW As String = ""
        Public Property ServernameHW As String = ""
        Public Property DBName As String = ""
        Public Property SQLUser As String = ""
        Public Property SQLPassword As String = ""
        Public Property ReportDBTemplateDir As String = ""
        Public Property MitRightDate As Boolean
        Public Property Skin As String = ""
        Public Property RibbonMenue As Object
        Public Property VerarbeitungsdatumTMJ As String = ""
        Public Property VerarbeitungsdatumJMT As String = ""
        Public ReadOnly Property RightdateVon As String = ""
        Public ReadOnly Property RightdateBis As String = ""
        Public ReadOnly Property HW As New HWObjekte
        Public ReadOnly Property NavStartVerwaltung As New NavStartVerwaltung

        Public ReadOnly Property AppHandwerk As Integer
            Get
                Return 1
            End Get
        End Property

        Public Sub Init()
            EXEDIR = ProgrammOrdner()
        End Sub

        ''' <summary>Takes a date as TT.MM.JJJJ and keeps it in both forms.</summary>
        Public Sub SetzeVerarbeitungsdatum(datumTMJ As String)
            VerarbeitungsdatumTMJ = datumTMJ
            VerarbeitungsdatumJMT = Dorrinex.Base.HW.Allgemein.Funktionen.Convert.DreheDatumTMJnachJMT(datumTMJ)
        End Sub

        Public Sub SetzeRightdate(von As String, bis As String)
            _RightdateVon = von
            _RightdateBis = bis
        End Sub

        ''' <summary>True when the server is this machine and the database exists; then takes its SQL login.</summary>
        Public Function ErmittleUserPasswort(server As String, datenbank As String) As Boolean
            Dim db = Laden(server, datenbank)
            If db Is Nothing Then Return False
            SQLUser = db.<SqlLogin>.@Benutzer
            SQLPassword = db.<SqlLogin>.@Passwort
            Return True
        End Function

        ''' <summary>The spell checker: a plain stand-in with no dictionary.</summary>
        Public Function SpellCheckerObj(Optional neuLaden As Boolean = False) As Object
            Return New Object()
        End Function
    End Class

    Public Class HWObjekte
        Public ReadOnly Property FirmendatenHW As New FirmendatenHW
        Public ReadOnly Property BenutzeroptionenHW As New BenutzeroptionenHW
        Public ReadOnly Property OptionenObjektNET As New OptionenObjektNET
    End Class

    Public Class FirmendatenHW
        Public Property MitArtikelstammHW As Boolean
        Public Property ImportDir As String = ""

        Public Sub GetFirmendaten()
            Dim firma = Aktuelle().<Firmendaten>.First()
            MitArtikelstammHW = CBool(firma.@MitArtikelstammHW)
            ImportDir = firma.@ImportDir
        End Sub
    End Class

    ''' <summary>The logged-in user's options, kept in the database.</summary>
    Public Class BenutzeroptionenHW

        Private Shared Function Suche(db As XElement, anwendung As String, bezeichnung As String, verzeichnis As String) As XElement
            Dim user = ApplicationFactory.Application.Appobj.User
            Return db.<Benutzeroption>.FirstOrDefault(Function(o) String.Equals(o.@Benutzer, user, StringComparison.OrdinalIgnoreCase) _
                AndAlso o.@Anwendung = anwendung AndAlso o.@Bezeichnung = bezeichnung AndAlso o.@Verzeichnis = verzeichnis)
        End Function

        Public Sub GetSetting(anwendung As String, bezeichnung As String, ByRef wert As String, verzeichnis As String,
                              Optional vorgabe As String = "", Optional zusatz As String = "",
                              Optional ByRef beschreibung As String = "", Optional mitBenutzer As Boolean = False)
            Dim o = Suche(Aktuelle(), anwendung, bezeichnung, verzeichnis)
            wert = If(o Is Nothing, vorgabe, o.Value)
            If o IsNot Nothing Then beschreibung = o.@Beschreibung
        End Sub

        Public Sub SaveSetting(anwendung As String, bezeichnung As String, wert As String, verzeichnis As String,
                               Optional beschreibung As String = "", Optional mitBenutzer As Boolean = False)
            Dim db = Aktuelle()
            Dim o = Suche(db, anwendung, bezeichnung, verzeichnis)
            If o Is Nothing Then
                o = <Benutzeroption Benutzer=<%= ApplicationFactory.Application.Appobj.User %> Anwendung=<%= anwendung %>
                        Bezeichnung=<%= bezeichnung %> Verzeichnis=<%= verzeichnis %>/>
                db.Add(o)
            End If
            o.Value = wert
            o.@Beschreibung = beschreibung
            Speichern(ApplicationFactory.Application.Appobj.DBName, db)
        End Sub
    End Class

    ''' <summary>The program options of the database.</summary>
    Public Class OptionenObjektNET
        Public Property MitSammelkorb As Boolean

        Public ReadOnly Property Allg_ismitSammelkorb As Boolean
            Get
                Return CBool(Aktuelle().<Optionen>.@Allg_ismitSammelkorb)
            End Get
        End Property
    End Class

    Public Class NavStartVerwaltung

        ''' <summary>
        ''' Counts the open windows whose Tag is the window name. Once the database's limit per
        ''' dialog (1 where it sets none) is reached, the open window may be named, activated and
        ''' handed the parameter, and -1 is returned; otherwise the next window number.
        ''' </summary>
        Public Function PruefeAnzahlGeoeffneterFenster(firmennummer As Integer, fensterName As String, prufeOptionen As Boolean,
                                                       meldungstext As String, mitMeldung As Boolean, mitAktivieren As Boolean,
                                                       copyCont As Integer, uebergebeParameterWert As Boolean, parameterWert As String) As Integer
            Dim offen = Application.OpenForms.Cast(Of Form)().Where(Function(f) fensterName.Equals(f.Tag)).ToList()
            Dim grenze As Integer = 1
            Dim db = Aktuelle()
            If db IsNot Nothing AndAlso db.<Optionen>.@FensterJeDialog IsNot Nothing Then grenze = CInt(db.<Optionen>.@FensterJeDialog)
            If prufeOptionen AndAlso offen.Count >= grenze Then
                If mitMeldung Then FehlerAuswertung(ApplicationFactory.Application.Appobj.User, Nothing, ADErrorType.Benutzerinformation, meldungstext)
                If mitAktivieren Then offen(0).Activate()
                If uebergebeParameterWert Then CallByName(offen(0), "InitFunction", CallType.Method, parameterWert)
                Return -1
            End If
            Return offen.Count + 1
        End Function
    End Class

End Namespace
