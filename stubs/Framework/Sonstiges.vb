' Stand-in for the maker's framework: parts the programs only declare or create (communication
' manager, appointment manager and calendar, report update) and the online shop wrapper, which
' here always answers that no online connection can be made.
Namespace ADBComm
    Public Class CommMgr
    End Class
End Namespace

Namespace AdTermin
    Public Class ADTerminMan
    End Class

    Public Class Kalender
    End Class
End Namespace

Namespace ADReportLLUpdate
    Public Class clsReportLLUpdateClass
    End Class
End Namespace

Namespace Dorrinex.Base.HW.Allgemein.SHKConnectNetVB6

    Public Class Wrapper
        Public Enum OnlineVorgang
            Onlineinfo
            bestellen
        End Enum

        Public Class IDSPositionWrapper
            Public Property Artikelnummer As String = ""
            Public Property Menge As Decimal
            Public Property Bruttopreis As Decimal
        End Class

        Public Class KopfDaten
            Public Property BestellDatum As Date
            Public Property BestellUhrzeit As Date
        End Class

        Public Property Vorgang As OnlineVorgang
        Public Property ArtikelMitLieferantenKnz As Boolean
        Public ReadOnly Property WarenkorbKopfDaten As New KopfDaten
        Public ReadOnly Property WarenkorbPositionen As New List(Of IDSPositionWrapper)

        ''' <summary>There is no online shop here: the login always fails.</summary>
        Public Function Anmeldung(user As String, lieferant As String, mitDialog As Boolean) As Boolean
            Return False
        End Function

        Public Sub Artikelauskunft(artikelnummer As String)
        End Sub

        Public Sub InitWarenkorb()
            WarenkorbPositionen.Clear()
        End Sub

        Public Function Senden() As Boolean
            Return False
        End Function

        Public Function Rueckuebertragung() As Boolean
            Return False
        End Function
    End Class

End Namespace
