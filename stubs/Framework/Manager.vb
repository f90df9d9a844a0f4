' Stand-in for the maker's framework: user and rights managers, the SQL login check (BackUp),
' the database conversion, the options check and the print manager. Written from the callers;
' users, passwords, rights and SQL logins come from the sample database (see Datenbank.vb).
Imports Dorrinex.StandIn
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Konstanten

Namespace Dorrinex.Base.Com.Manager.BenutzerManager

    Public Class Benutzer
        Public Property MitWindowsLogin As Boolean

        ''' <summary>True only for a known user with that password.</summary>
        Public Function PruefeBenutzerUndKennwort(ByRef user As String, ByRef passwort As String, Optional mitMeldung As Boolean = False) As Boolean
            Dim b = BenutzerDaten(user)
            Return b IsNot Nothing AndAlso b.@Passwort = passwort
        End Function

        Public ReadOnly Property KennwortDecodiert(user As String) As String
            Get
                Return BenutzerDaten(user).@Passwort
            End Get
        End Property

        Public Function VonRightDatumJMT(user As String) As String
            Return BenutzerDaten(user).@VonRightDatum
        End Function

        Public Function BisRightDatumJMT(user As String) As String
            Return BenutzerDaten(user).@BisRightDatum
        End Function
    End Class

End Namespace

Namespace Dorrinex.Base.Com.Manager.Rechteverwaltungsmanager

    Public Class RechteVerwaltung
        Private _rechte As New List(Of String)

        ''' <summary>Reads the rights of AppObj.User; RightPrint and RightView answer from them.</summary>
        Public Sub ReadUserRights(pfad As String, exedir As String, Optional mitUnterpfaden As Boolean = False)
            Dim b = BenutzerDaten(Dorrinex.Framework.Base.ApplicationFactory.Application.Appobj.User)
            _rechte = If(b Is Nothing, New List(Of String), b.<Recht>.Select(Function(r) r.Value).ToList())
        End Sub

        Public Function RechtePfadString(recht As RightNames) As String
            Return "\Handwerk\" & recht.ToString()
        End Function

        Friend Function HatRecht(recht As RightNames) As Boolean
            Return _rechte.Contains(recht.ToString())
        End Function
    End Class

End Namespace

Namespace DORRINEX.Base.COM.Manager.BackUpManager

    Public Class BackUp
        ''' <summary>True only when the server is this machine and user and password are a database's SQL login.</summary>
        Public Function Init(server As String, user As String, passwort As String, Optional verbindung As Object = Nothing,
                             Optional mitMeldung As Boolean = False, Optional nurPruefen As Boolean = False) As Boolean
            Return IstSqlLogin(server, user, passwort)
        End Function
    End Class

End Namespace

Namespace Dorrinex.Base.Com.Allgemein.DatabaseUpdate

    ''' <summary>The database conversion: a plain stand-in, the sample database needs none.</summary>
    Public Class DatabaseManager
        Implements IDisposable

        ''' <summary>True when the database can be reached with the SQL login it gets.</summary>
        Public Function ConvertHW(initPfad As String, exedir As String, typ As String, datenbank As String, server As String,
                                  sqlUser As String, sqlPasswort As String, user As String) As Boolean
            If HatSqlLogin(Laden(server, datenbank), sqlUser, sqlPasswort) Then Return True
            FehlerAuswertung(user, Nothing, ADErrorType.FehlerMeldung, "Die Datenbank " & datenbank & " auf " & server & " ist nicht erreichbar.")
            Return False
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.Com.Allgemein.CheckOptions

    ''' <summary>The options check: a plain stand-in, the sample options need no repair.</summary>
    Public Class CheckOptionsHW
        Public Function CheckOptions() As Integer
            Return 0
        End Function
    End Class

End Namespace

Namespace Dorrinex.Base.HW.Manager.PrintManager

    Public Class Printmanager
        ''' <summary>The licence check of the print modules: the stand-in always refuses.</summary>
        Public Function PruefeLizenz() As Boolean
            Return False
        End Function
    End Class

End Namespace
