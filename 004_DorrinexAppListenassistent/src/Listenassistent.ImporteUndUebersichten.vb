' Wires the list assistant's ribbon entries for interface imports, a standard-times export and
' several overviews to modules started through StarteNavAssemblie. Each of these handlers makes
' one call with literal arguments. Only the group name, the module name and the two trailing
' strings change from one call to the next. Every call passes the same 0, True, String.Empty,
' False, True, Nothing and a closing False. Each handler catches its own exceptions and reports
' them through FehlerAuswertung for the user held by AufrufListenAssistent.AppObj, so a failing
' module surfaces as a message. The image assignment entry opens a modal dialog directly instead.
Imports System.Windows.Forms
Imports Dorrinex.Framework.Base.ApplicationServer.Client
Imports Dorrinex.Framework.Windows

Partial Public Class Listenassistent
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  Private Sub rbcMain_Merge(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonMergeEventArgs) Handles rbcMain.Merge



  End Sub

  Private Sub misDrucken_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles misDrucken.ItemClick
  End Sub

  ''' <summary>
  ''' Handles the Datanorm import entry. It is the pattern the other import handlers copy: group
  ''' "SchnittstellenImport", a module name made of that group plus a suffix, and the two trailing
  ''' strings, both "Datanorm" here.
  ''' </summary>
  Private Sub miDatanorm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miDatanorm.ItemClick

    ' The Try keeps any exception thrown while starting the module inside this ribbon event.
    ' Without it, the exception would reach the WinForms unhandled-exception path instead of the
    ' application's own error dialog.
    Try


      ' The third argument names the module and is the value that differs between import handlers,
      ' for example "SchnittstellenImportDatanorm" versus "SchnittstellenImportEldanorm". A new
      ' import entry needs a new handler with its own literals, because no string here is built
      ' from another.
      StarteNavAssemblie(0, "SchnittstellenImport", "SchnittstellenImportDatanorm", True, String.Empty, False, True, Nothing, "Datanorm", "Datanorm", False)
    Catch ex As Exception
      ' Full FehlerAuswertung call: error type adError, a single OK button (adOKOnly), default
      ' accept and cancel buttons, and empty strings for the text slots. The same argument list is
      ' repeated in every handler except the image-assignment one, so a change to the dialog style
      ' has to be made in each copy.
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  ''' <summary>
  ''' Eldanorm import. Identical to the Datanorm handler except for the module name and the two
  ''' trailing strings.
  ''' </summary>
  Private Sub miEldanorm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miEldanorm.ItemClick
    Try


      StarteNavAssemblie(0, "SchnittstellenImport", "SchnittstellenImportEldanorm", True, String.Empty, False, True, Nothing, "Eldanorm", "Eldanorm", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  ''' <summary>
  ''' Electrical catalogue import. The trailing strings differ here ("Elektro" versus
  ''' "Elektrokatalog"), unlike the Datanorm and Eldanorm calls where both are the same.
  ''' </summary>
  Private Sub miElektroKatalog_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miElektroKatalog.ItemClick
    Try


      StarteNavAssemblie(0, "SchnittstellenImport", "SchnittstellenImportElektro", True, String.Empty, False, True, Nothing, "Elektro", "Elektrokatalog", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  ''' <summary>
  ''' Elmer import. Same call shape as the other SchnittstellenImport handlers.
  ''' </summary>
  Private Sub miElmer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miElmer.ItemClick
    Try


      StarteNavAssemblie(0, "SchnittstellenImport", "SchnittstellenImportElmer", True, String.Empty, False, True, Nothing, "Elmer", "Elmer", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  ''' <summary>
  ''' Lowey import. Same call shape as the other SchnittstellenImport handlers.
  ''' </summary>
  Private Sub miLowey_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miLowey.ItemClick
    Try


      StarteNavAssemblie(0, "SchnittstellenImport", "SchnittstellenImportLowey", True, String.Empty, False, True, Nothing, "Lowey", "Lowey", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miVorgabezeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miVorgabezeiten.ItemClick
    Try
      ' This is the only call that uses group "VorgabezeitenExport" instead of
      ' "SchnittstellenImport" or "Uebersicht". Its module name repeats the group name, and its
      ' last display string describes an output rather than an import.
      StarteNavAssemblie(0, "VorgabezeitenExport", "VorgabezeitenExport", True, String.Empty, False, True, Nothing, "VorgabeZeiten", "Vorgabezeiten ausgeben", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miOenorm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miOenorm.ItemClick

    Try
      ' The module name spells the format "Onorm" without an umlaut, while both trailing strings
      ' use "ÖNorm". A search for one spelling will not find the other.
      StarteNavAssemblie(0, "SchnittstellenImport", "SchnittstellenImportOnorm", True, String.Empty, False, True, Nothing, "ÖNorm", "ÖNorm (B2062)", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miBeleguebersicht_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miBeleguebersicht.ItemClick
    Try
      ' First of the handlers using group "Uebersicht". In this group the module name and the
      ' first trailing string are the same literal, for example "Beleguebersicht". The second
      ' trailing string is the umlaut form, "Belegübersicht".
      StarteNavAssemblie(0, "Uebersicht", "Beleguebersicht", True, String.Empty, False, True, Nothing, "Beleguebersicht", "Belegübersicht", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  ''' <summary>
  ''' The handler name starts with "im" where the others use "mi". The Handles clause, not the name,
  ''' binds it to the ribbon item, so a rename must keep imAuftragsuebersicht in that clause.
  ''' </summary>
  Private Sub imAuftragsuebersicht_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles imAuftragsuebersicht.ItemClick
    Try
      ' The module name is "Auftraguebersicht", without the "s" that the handler name carries. Any
      ' lookup by this literal must use this exact spelling.
      StarteNavAssemblie(0, "Uebersicht", "Auftraguebersicht", True, String.Empty, False, True, Nothing, "Auftraguebersicht", "Auftragübersicht", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  ''' <summary>
  ''' The handler name says Montageauftragsuebersicht, but the module name and the first trailing
  ''' string passed below are both "Montageuebersicht".
  ''' </summary>
  Private Sub miMontageauftragsuebersicht_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miMontageauftragsuebersicht.ItemClick
    Try
      StarteNavAssemblie(0, "Uebersicht", "Montageuebersicht", True, String.Empty, False, True, Nothing, "Montageuebersicht", "Montageübersicht", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miUeberweisungstraeger_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miUeberweisungstraeger.ItemClick
    Try
      ' The module name and key "Ueberweisungen" differ from the ribbon item name
      ' miUeberweisungstraeger. Only the literals below determine what is started.
      StarteNavAssemblie(0, "Uebersicht", "Ueberweisungen", True, String.Empty, False, True, Nothing, "Ueberweisungen", "Überweisungen", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miBestelluebersicht_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miBestelluebersicht.ItemClick
    Try
      ' Order overview. It follows the "Uebersicht" pattern with "Bestelluebersicht" as both the
      ' module name and the first trailing string.
      StarteNavAssemblie(0, "Uebersicht", "Bestelluebersicht", True, String.Empty, False, True, Nothing, "Bestelluebersicht", "Bestellübersicht", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miOffeneBestellungen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miOffeneBestellungen.ItemClick
    Try
      ' The display string contains a space ("Offene Bestellungen"), while the module name and key
      ' are written as one word.
      StarteNavAssemblie(0, "Uebersicht", "OffeneBestellungen", True, String.Empty, False, True, Nothing, "OffeneBestellungen", "Offene Bestellungen", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miLieferscheinUebersicht_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miLieferscheinUebersicht.ItemClick
    Try
      ' Goods-receipt delivery notes. The module name carries the "WE" prefix that the ribbon item
      ' name lacks.
      StarteNavAssemblie(0, "Uebersicht", "WELieferscheine", True, String.Empty, False, True, Nothing, "WELieferscheine", "Wareneingang Lieferscheine", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miRechnungsUebersicht_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miRechnungsUebersicht.ItemClick
    Try
      ' Goods-receipt invoices. It pairs with the delivery-note handler above, using the same "WE"
      ' prefix pattern with "Rechnungen".
      StarteNavAssemblie(0, "Uebersicht", "WERechnungen", True, String.Empty, False, True, Nothing, "WERechnungen", "Wareneingang Rechnungen", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miPreisspiegelUebersicht_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miPreisspiegelUebersicht.ItemClick
    Try
      ' All three strings here are the same literal "Preisspiegel", because the name has no umlaut
      ' to spell two ways.
      StarteNavAssemblie(0, "Uebersicht", "Preisspiegel", True, String.Empty, False, True, Nothing, "Preisspiegel", "Preisspiegel", False)
    Catch ex As Exception
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrorType.adError, "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADErrButtonStyle.adOKOnly, True, False, "", "", "", "", "", Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADAcceptButton.adAcceptDefault, Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.ADCancelButton.adCancelDefault, False, 0, "")
    End Try
  End Sub

  Private Sub miDatanormBildZuweisen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miDatanormBildZuweisen.ItemClick
    Try

      ' "Call" is needed because a Visual Basic statement cannot start with a New expression. The
      ' AufrufModaleDialoge instance is used only for this one ShowBilderZuweisen call and is not
      ' kept.
      Call New Dorrinex.Base.HW.Allgemein.AllgemeineFormsHW.AufrufModaleDialoge().ShowBilderZuweisen()

    Catch ex As Exception
      ' Uses the two-argument FehlerAuswertung form, user and exception, rather than the long form
      ' the other handlers spell out. Button style and error type are left to whatever that form
      ' applies.
      Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex)
    End Try
  End Sub

End Class
