' Ribbon and menu handlers for the list window: three buttons open other modules through
' StarteNavAssemblie, each with its own name, parameter string and caption, and one of them only
' after a licence check. Three further entries share VerarbeitungsDatum, which reads a date in a
' dialog. It keeps AppObj.VerarbeitungsdatumTMJ and AppObj.VerarbeitungsdatumJMT in step. XLeft
' and XRight are helpers for its two-digit-year handling.
Imports Dorrinex.App.Listenassistent.AufrufListenAssistent
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Convert
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports Dorrinex.Base.Com.Allgemein

Partial Public Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub BarButtonItemAlleAufkleber_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemAlleAufkleber.ItemClick
        Try
            ' Any exception while starting the module goes to FehlerAuswertung with the current
            ' user, so the form stays open.
            StarteNavAssemblie(0, _
                               "ListenAssistentAuswertung", "ListenAssistentAuswertung", _
                               True, String.Empty, False, _
                               True, _
                               Nothing, _
                               "K|0|", _
                               "ListenAssistent Auswertung", _
                               True)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub BarButtonItemIndividuelleAufkleber_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemIndividuelleAufkleber.ItemClick
        ' If PruefeLizenz returns False, nothing is opened and no error is reported.
        If ThePrintmanager.PruefeLizenz Then
            Try
                StarteNavAssemblie(0, _
                                   "ListenAssistentAufkleberStamm", "ListenAssistentAufkleberStamm", _
                                   True, String.Empty, False, _
                                   True, _
                                   Nothing, _
                                   "0", _
                                   "Eigene Aufkleber", _
                                   True)

            Catch ex As Exception
                FehlerAuswertung(AppObj.User, ex)
            End Try

        Else
            Return
        End If
    End Sub

    Private Sub BarButtonItemVerarbeitungsdatum_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemVerarbeitungsdatum.ItemClick

        VerarbeitungsDatum()

    End Sub

    ''' <summary>
    ''' Returns at most Laenge leading characters; shorter or equal strings come back unchanged. For
    ''' example, "abcdefgh" with 6 gives "abcdef". A Nothing input fails on Length.
    ''' </summary>
    Private Function XLeft(ByVal InputStr As String, ByVal Laenge As Integer) As String
        If (InputStr.Length() > Laenge) Then
            XLeft = InputStr.Substring(0, Laenge)
        Else
            XLeft = InputStr
        End If
    End Function

    Private Function XRight(ByVal InputStr As String, ByVal Laenge As Integer) As String
        If (InputStr.Length() > Laenge) Then
            ' The start index is Length minus Laenge, so "abcdefgh" with 2 starts at index 6 and
            ' gives "gh".
            XRight = InputStr.Substring(InputStr.Length() - Laenge, Laenge)
        Else
            XRight = InputStr
        End If
    End Function

    Private Sub BarButtonItemDruckerzuordnungen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDruckerzuordnungen.ItemClick
        Try
            StarteNavAssemblie(0, _
                                   "Druckerzuordnung", "Druckerzuordnung", _
                                   True, String.Empty, False, _
                                   True, _
                                   Nothing, _
                                   "", _
                                   "Druckerzuordnung", _
                                   True)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    Private Sub miVerarbeitungsdatum_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miVerarbeitungsdatum.ItemClick
        VerarbeitungsDatum()
    End Sub

    ''' <summary>
    ''' Shared by three menu and ribbon entries, so all of them set the date the same way.
    ''' </summary>
    Private Sub VerarbeitungsDatum()
        Dim GetDatum As New ZeitSetzen
        ' The dialog opens prefilled with the current TMJ date.
        GetDatum.TextEditDatum.Text = AppObj.VerarbeitungsdatumTMJ
        GetDatum.ShowDialog()

        If GetDatum.OK = True Then
            ' Entries of any length other than 8 are stored exactly as typed.
            AppObj.VerarbeitungsdatumTMJ = GetDatum.Datum
            If Len(GetDatum.Datum) = 8 Then
                ' The two-digit year decides the century. An ending of 45 gives the first six
                ' characters plus "1945", while 40 or lower, such as 23, gives "2023".
                If XRight(GetDatum.Datum, 2) > 40 Then
                    AppObj.VerarbeitungsdatumTMJ = XLeft(GetDatum.Datum, 6) & "19" & XRight(GetDatum.Datum, 2)
                Else
                    AppObj.VerarbeitungsdatumTMJ = XLeft(GetDatum.Datum, 6) & "20" & XRight(GetDatum.Datum, 2)
                End If
            End If
            ' JMT is always derived from the final TMJ value, and only after OK, so the two fields
            ' cannot drift apart.
            AppObj.VerarbeitungsdatumJMT = DreheDatumTMJnachJMT(AppObj.VerarbeitungsdatumTMJ)
        End If
        ' Disposed whether or not the dialog was confirmed.
        GetDatum.Dispose()
    End Sub

    Private Sub BarButtonItemHilfe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemHilfe.ItemClick
        ' The namespace file must be set before help is enabled and shown, so the right help file
        ' is opened.
        PdfHelpProvider1.HelpNamespaceXml = "dorrinex_listenassistent.xml"
        PdfHelpProvider1.SetShowHelp(Me, True)
        PdfHelpProvider1.ShowHelpManually(Me)
    End Sub

    Private Sub BarButtonItemVerardat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemVerardat.ItemClick
        VerarbeitungsDatum()
    End Sub
End Class
