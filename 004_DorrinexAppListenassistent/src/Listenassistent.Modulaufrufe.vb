' Ribbon menu handlers for the Listenassistent form, plus a test routine for the online connect
' wrapper. Most handlers open a module by name through StarteNavAssemblie, passing a varying
' module name, an extra string argument and a caption. A few handlers open a dialog from an
' AufrufModaleDialoge helper instead. Each handler catches exceptions and hands them to
' FehlerAuswertung together with AppObj.User, so a failure is reported rather than escaping the
' click event. Three handlers first ask ThePrintmanager.PruefeLizenz and do nothing when it
' returns False.
Imports Dorrinex.Base.Com.Manager.BackupSecurityManager
Imports Dorrinex.Base.COM.Allgemein.AllgemeineForms
Imports Dorrinex.Base.HW.Allgemein.AllgemeineFormsHW
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung
Imports Dorrinex.Base.HW.Allgemein.Funktionen
Imports Dorrinex.Base.HW.Manager.PrintManager
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '' Test Online Connect Demo
    Private Sub TestIDSConnect()

        ' One wrapper instance serves both online steps below, so its Vorgang value and login
        ' state carry over from the first block to the second.
        Dim aIDS As New Dorrinex.Base.HW.Allgemein.SHKConnectNetVB6.Wrapper

        ' 1. Lesen direkt -> Bestellvorgang

        aIDS.Vorgang = Dorrinex.Base.HW.Allgemein.SHKConnectNetVB6.Wrapper.OnlineVorgang.Onlineinfo

        ' Anmeldung returns a Boolean; the article lookup runs only when it is True, and Vorgang
        ' is set to Onlineinfo before this call.
        If (aIDS.Anmeldung(AufrufListenAssistent.AppObj.User, "70058", False)) Then

            ' The flag is set on the wrapper before Artikelauskunft is called, so the lookup runs
            ' with it already enabled.
            aIDS.ArtikelMitLieferantenKnz = True
            aIDS.Artikelauskunft("PMSPLUS170")

        End If

        ' Vorgang is switched to bestellen before the second Anmeldung, so the order block logs in
        ' under the order mode rather than the info mode from the first block.
        aIDS.Vorgang = Dorrinex.Base.HW.Allgemein.SHKConnectNetVB6.Wrapper.OnlineVorgang.bestellen

        ' 2. Artikelauskunft + Bestellvorgang

        If (aIDS.Anmeldung(AufrufListenAssistent.AppObj.User, "70058", False)) Then
            ' InitWarenkorb is called before any basket header fields are written, and
            ' WarenkorbKopfDaten is filled only after it.
            aIDS.InitWarenkorb()
            ' Bestellkopfdaten

            aIDS.WarenkorbKopfDaten.BestellDatum = CDate(Format(Now, ""))
            ' Order date and order time are each built from their own call to Now, converted with
            ' CDate.
            aIDS.WarenkorbKopfDaten.BestellUhrzeit = CDate(Format(Now, ""))

            ' 3. Senden remote an IDS
            If aIDS.Senden Then
                ' The message box appears only when Senden returns True; a False result gives no
                ' feedback here.
                MsgBox("Test")
            End If


        End If

        ' Rückübertragung liegt vor

        If (aIDS.Rueckuebertragung) Then

            ' This check sits outside both login blocks, so it runs even when neither Anmeldung
            ' succeeded and relies only on what Rueckuebertragung reports.
            For Each RB As Base.HW.Allgemein.SHKConnectNetVB6.Wrapper.IDSPositionWrapper In aIDS.WarenkorbPositionen

                ' Each returned basket position is shown as article number, quantity and gross
                ' price joined by " / ", one message box per position.
                MsgBox(RB.Artikelnummer & " / " & RB.Menge & " / " & RB.Bruttopreis)

            Next

        End If

    End Sub

    Private Sub misBelegUebersicht_ItemClick(sender As Object, e As ItemClickEventArgs) Handles misBelegUebersicht.ItemClick
        Try

            ' Opens the Uebersicht module with the caption "Belegübersicht" and an empty extra
            ' argument.
            StarteNavAssemblie("0", "Uebersicht", "Belegübersicht", True, String.Empty, False, True, Nothing, "", "Belegübersicht", False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub


    Private Sub misOnlineZugangsdaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles misOnlineZugangsdaten.ItemClick
        Try

            ' Using disposes the dialog helper even when showOnlineZugangsdaten throws before the
            ' Catch runs.
            Using aMod As New Dorrinex.Base.COM.Allgemein.AllgemeineForms.AufrufModaleDialoge

                aMod.showOnlineZugangsdaten("")
            End Using
        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miAdressenstamm_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miAdressenstamm.ItemClick
        Try


            StarteNavAssemblie("0", "Adressenstamm", "Adressenstamm", True, String.Empty, False, True, Nothing, "", "Adressenverwaltung", False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miGaebSchnittstelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miGaebSchnittstelle.ItemClick
        Try

            StarteNavAssemblie("0", "GaebSchnittstelle", "GaebSchnittstelle", True, String.Empty, False, True, Nothing, "", "GAEB Schnittstelle", False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miRechnungsAusgangsListe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miRechnungsAusgangsListe.ItemClick
        Try

            ' The outgoing and incoming invoice list handlers open the same FibuDatenUebergabe
            ' module; they differ only in the extra argument, "1" here and "2" below, and in the
            ' caption.
            StarteNavAssemblie("0", "FibuDatenUebergabe", "FibuDatenUebergabe", True, String.Empty, False, True, Nothing, "1", "Rechnungsausgangsliste / Fibu-Übergabe", False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miRechnungsEingangsListe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miRechnungsEingangsListe.ItemClick
        Try

            StarteNavAssemblie("0", "FibuDatenUebergabe", "FibuDatenUebergabe", True, String.Empty, False, True, Nothing, "2", "Rechnungseingangsliste / Fibu-Übergabe", False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub


    Private Sub miIndexAufbau_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miIndexAufbau.ItemClick

        ' The helper is declared outside the Try so the Finally block can see it; it stays Nothing
        ' if the constructor throws, which the Finally checks before calling Dispose.
        Dim mAuf As Dorrinex.Base.COM.Allgemein.AllgemeineForms.AufrufModaleDialoge = Nothing

        Try
            mAuf = New Dorrinex.Base.COM.Allgemein.AllgemeineForms.AufrufModaleDialoge
            mAuf.showIndexAufbau(False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        Finally
            If mAuf IsNot Nothing Then
                mAuf.Dispose()
            End If
        End Try
    End Sub

    Private Sub miAngebot_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miAngebot.ItemClick
        Try

            ' Opens Belegverwaltung, while the miAuftrag and miReparaturAuftrag handlers below
            ' both open Belegbearbeitung.
            StarteNavAssemblie("0", "Belegverwaltung", "Belegverwaltung", True, String.Empty, False, True, Nothing, "", "Belegverwaltung", False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miAuftrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miAuftrag.ItemClick
        Try

            ' Same module as the repair order handler; only the extra argument differs, "20" here
            ' and "110" there.
            StarteNavAssemblie("0", "Belegbearbeitung", "Belegbearbeitung", True, String.Empty, False, True, Nothing, "20", "Belegbearbeitung", False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miRechnungsAusgangsListeProtokolle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles _
        miRechnungsAusgangsListeProtokolle.ItemClick
        Try
            ' This helper comes from the HW AllgemeineFormsHW namespace, not the COM
            ' AllgemeineForms one used by the other dialog handlers, and it is created without
            ' Using or Dispose.
            Dim aMod As New Dorrinex.Base.HW.Allgemein.AllgemeineFormsHW.AufrufModaleDialoge

            aMod.ShowRechnungsausgangslisteProtokolle()

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miFirmenstamm_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miFirmenstamm.ItemClick
        Try
            ' Same call as BarButtonItemFirmanstamm_ItemClick, so the menu item and the bar button
            ' open FirmenStammHW identically, with a final argument of True.
            StarteNavAssemblie("0", "FirmenStammHW", "FirmenStammHW", True, String.Empty, False, True, Nothing, "1", "Firmenstamm", True)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miLohnSchnellErfassung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miLohnSchnellErfassung.ItemClick
        Try
            StarteNavAssemblie("0", "Lohnschnellerfassung", "Lohnschnellerfassung", True, String.Empty, False, True, Nothing, "", "Stundenerfassung", False)


        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miReparaturAuftrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles miReparaturAuftrag.ItemClick
        Try
            ' Shares module and caption with miAuftrag; "110" in place of "20" is the only
            ' difference in the call.
            StarteNavAssemblie("0", "Belegbearbeitung", "Belegbearbeitung", True, String.Empty, False, True, Nothing, "110", "Belegbearbeitung", False)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub BarButtonItemFirmanstamm_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemFirmanstamm.ItemClick
        Try

            ' Duplicates the miFirmenstamm call exactly; any change to how FirmenStammHW is opened
            ' has to be made in both handlers.
            StarteNavAssemblie("0", "FirmenStammHW", "FirmenStammHW", True, String.Empty, False, True, Nothing, "1", "Firmenstamm", True)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub BarButtonItemSichten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemSichten.ItemClick
        Try
            StarteNavAssemblie("0", "ListenAssistentSichten", "ListenAssistentSichten", True, String.Empty, False, True, Nothing, "1", "Listenassistent Sichten", True)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub BarButtonItemFeldattribute_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemFeldattribute.ItemClick
        Try

            StarteNavAssemblie("0", "ListenAssistentFeldAttribute", "ListenAssistentFeldAttribute", True, String.Empty, False, True, Nothing, "1", "Listenassistent Feldattribute", True)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub BarButtonItemListendefinitionen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemListendefinitionen.ItemClick

        ' The license check sits outside the Try, so only exceptions raised while opening the
        ' module reach FehlerAuswertung; when the check returns False the click does nothing.
        If ThePrintmanager.PruefeLizenz() Then
            Try

                StarteNavAssemblie("0", "ListenAssistentStamm", "ListenAssistentStamm", True, String.Empty, False, True, Nothing, "1", "Listendefinition", True)

            Catch ex As Exception
                FehlerAuswertung(AppObj.User, ex)
            End Try
        End If
    End Sub

    Private Sub BarButtonItemSichGrafik_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemSichGrafik.ItemClick
        Try

            StarteNavAssemblie("0", "ListenAssistentGrafiken", "ListenAssistentGrafiken", True, String.Empty, False, True, Nothing, "1", "Grafiken aus Sichten erstellen", True)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub BarButtonItemAlleListen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemAlleListen.ItemClick
        Try

            ' Unlike the other list handlers, this one passes the composite string "L|0|" as its
            ' extra argument and has no license check.
            StarteNavAssemblie("0", "ListenAssistentAuswertung", "ListenAssistentAuswertung", True, String.Empty, False, True, Nothing, "L|0|", "ListenAssistent Auswertung", True)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub BarButtonItemIndividuelleListen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemIndividuelleListen.ItemClick

        ' Gated by the same license check as Listendefinitionen, and it opens the same
        ' ListenAssistentStamm module, but with "0" instead of "1" and a different caption.
        If ThePrintmanager.PruefeLizenz() Then
            Try

                StarteNavAssemblie("0", "ListenAssistentStamm", "ListenAssistentStamm", True, String.Empty, False, True, Nothing, "0", "Eigene Listendefinition", True)

            Catch ex As Exception
                FehlerAuswertung(AppObj.User, ex)
            End Try
        End If

    End Sub

    Private Sub BarButtonItemAufkleber_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemAufkleber.ItemClick

        ' The Aufkleber module uses the third license-gated path; with a False result from
        ' PruefeLizenz the handler returns without opening anything.
        If ThePrintmanager.PruefeLizenz() Then

            Try

                StarteNavAssemblie("0", "ListenAssistentAufkleberStamm", "ListenAssistentAufkleberStamm", True, String.Empty, False, True, Nothing, "1", "Aufkleber", True)

            Catch ex As Exception
                FehlerAuswertung(AppObj.User, ex)
            End Try
        End If

    End Sub

End Class
