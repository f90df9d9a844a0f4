Imports System.Runtime.InteropServices
Imports System.Resources
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Functions
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Konstanten

Partial Public Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Funktionen"

    ''' <summary>
    ''' Returns True once the steps after the module selection have run, and False on an empty
    ''' FormName, a missing view right or an exception. FormName picks the module below, while
    ''' FormNameFenster is the window name passed to the instance check and the container.
    ''' FormNameFenster is ByRef, so any change the check makes to it is seen by the caller.
    ''' ParameterWert becomes the query part of the module address, and the last flag is only
    ''' forwarded to the check.
    ''' </summary>
    Public Function StarteNavAssemblie(ByVal Firmennummer As Int32, ByVal FormName As String, ByRef FormNameFenster As String, ByVal PrufeOptionen As Boolean, ByVal Meldungstext As String, ByVal MitMeldung As Boolean, ByVal MitAktivieren As Boolean, ByVal CopyCont As Object, ByVal ParameterWert As String, ByVal FormNameCaption As String, Optional ByVal UebergebeParameterWertBeiAktiviereFenster As Boolean = False) As Boolean

        ' An empty FormName leaves at once with the default result False, before any window is
        ' created or any timing starts.
        If FormName = "" Then Exit Function

        ' Start time for the load duration that is written to BarStaticItemLoadPerformance at the
        ' end.
        Dim Anfang As DateTime = Date.Now
        Dim Fenster As AufrufContainer
        Dim CopyContOK As Integer = 0

        ' The instance check takes an Integer flag instead of the object: 1 when CopyCont was
        ' given, otherwise 0.
        If Not CopyCont Is Nothing Then CopyContOK = 1
        Try

            ' Decides whether a new window is opened, based on the company number, window name,
            ' option check, message settings and the CopyCont flag. A result of -1 means no new
            ' container is built. Any other value is passed to AufrufContainer as the instance
            ' number.
            Dim AnzahlFensterInstanz As Int32 = AufrufListenAssistent.AppObj.NavStartVerwaltung.PruefeAnzahlGeoeffneterFenster(Firmennummer, FormNameFenster, PrufeOptionen, Meldungstext, MitMeldung, MitAktivieren, CopyContOK, UebergebeParameterWertBeiAktiviereFenster,
                                                                                                                               ParameterWert)

            ' With -1 the whole creation block is skipped, but execution still reaches the
            ' navigation call and skin steps after End If, so those act on whatever MDI child is
            ' active at that moment.
            If AnzahlFensterInstanz <> -1 Then

                ' The container keeps the module name, the window name, the instance number from
                ' the check and the caption text.
                Fenster = New AufrufContainer(FormName, FormNameFenster, AnzahlFensterInstanz, FormNameCaption)
                ' Resize events of every new container go to NavAssembley_Resize. The handler is
                ' attached before the window is shown, so it can also see the first layout.
                AddHandler Fenster.Resize, AddressOf NavAssembley_Resize

                ' Setting MdiParent before Show makes the window open inside this form instead of
                ' as a separate top-level window.
                Fenster.MdiParent = Me

                ' Each case follows the same pattern: Show, then Init with a module address. Where
                ' ParameterWert is used, a blank or whitespace-only value becomes the fixed query
                ' "EParWert". A non-blank value is appended untrimmed, so " a " yields "...?" & "
                ' a " & "#AufrufInitFunction". The module segment does not always match the case
                ' name; for example, Personalstamm opens PersonalstammBew.
                Select Case FormName

                    Case "Adressenstamm"

                        Fenster.Show()

                        ' Trim only decides the branch. Passing "   " therefore produces the
                        ' EParWert address, not an address with spaces.
                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Adressenstamm?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Adressenstamm?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Kundenstamm"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Kundenstamm?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Kundenstamm?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Lieferantenstamm"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Lieferantenstamm?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Lieferantenstamm?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    ' This case opens the GaebSchnittstelle address, the same module as the
                    ' "GaebSchnittstelle" case, and always uses EParWert, whatever ParameterWert
                    ' holds.
                    Case "ArtikelstammVerwaltung"
                        Fenster.Show()

                        Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/GaebSchnittstelle?EParWert#AufrufInitFunction")

                    ' Druckerzuordnung, UmsatzMaterial and Textstamm never read ParameterWert and
                    ' always load with the EParWert query.
                    Case "Druckerzuordnung"

                        Fenster.Show()

                        Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Druckerzuordnung?EParWert#AufrufInitFunction")

                    Case "UmsatzMaterial"
                        Fenster.Show()

                        Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/UmsatzMaterial?EParWert#AufrufInitFunction")


                    Case "Textstamm"
                        Fenster.Show()

                        Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Textstamm?EParWert#AufrufInitFunction")

                    Case "Uebersicht"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Uebersicht?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Uebersicht?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "SchnittstellenImport"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/SchnittstellenImport?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/SchnittstellenImport?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "GaebSchnittstelle"
                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/GaebSchnittstelle?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/GaebSchnittstelle?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "FibuDatenUebergabe"
                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/FibuDatenUebergabe?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/FibuDatenUebergabe?" & ParameterWert & "#AufrufInitFunction")
                        End If


                    ' Only Artikelstamm, Personalstamm, Belegverwaltung, Belegbearbeitung and
                    ' Mareonverwaltung check view rights through RightView before showing the
                    ' window.
                    Case "Artikelstamm"

                        If RightView(RightNames.Artikelstamm) = True Then
                            Fenster.Show()

                            If Trim(ParameterWert) = String.Empty Then
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Artikelstamm?EParWert#AufrufInitFunction")
                            Else
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Artikelstamm?" & ParameterWert & "#AufrufInitFunction")
                            End If
                        Else
                            ' Without the right, the window that was already created and parented
                            ' is closed and disposed. The early Return False then skips the
                            ' navigation call, the timing caption and the skin steps.
                            Fenster.Close()
                            Fenster.Dispose()
                            Return False

                        End If

                    Case "Personalstamm"

                        ' Checks the Personalstamm right, but the module loaded is
                        ' PersonalstammBew.
                        If RightView(RightNames.Personalstamm) = True Then
                            Fenster.Show()

                            If Trim(ParameterWert) = String.Empty Then
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/PersonalstammBew?EParWert#AufrufInitFunction")
                            Else
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/PersonalstammBew?" & ParameterWert & "#AufrufInitFunction")
                            End If

                        Else
                            Fenster.Close()
                            Fenster.Dispose()

                            Return False
                        End If

                    Case "Belegverwaltung"

                        If RightView(RightNames.Belegverwaltung) = True Then

                            Fenster.Show()

                            If Trim(ParameterWert) = String.Empty Then
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Belegverwaltung?EParWert#AufrufInitFunction")
                            Else
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Belegverwaltung?" & ParameterWert & "#AufrufInitFunction")
                            End If

                        Else
                            ' Same denial path as the other rights-checked cases: the container is
                            ' closed and disposed and False is returned.
                            Fenster.Close()
                            Fenster.Dispose()

                            Return False
                        End If

                    Case "Belegbearbeitung"

                        ' Belegbearbeitung is guarded by the Belegverwaltung right, not by a right
                        ' of its own, so granting or removing Belegverwaltung affects both
                        ' modules.
                        If RightView(RightNames.Belegverwaltung) = True Then
                            Fenster.Show()

                            If Trim(ParameterWert) = String.Empty Then
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/BelegBearbeitung?EParWert#AufrufInitFunction")
                            Else
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/BelegBearbeitung?" & ParameterWert & "#AufrufInitFunction")
                            End If

                        Else
                            Fenster.Close()
                            Fenster.Dispose()

                            Return False
                        End If
                    ' The Mareonverwaltung right decides whether this module is opened; on denial
                    ' the container is closed and disposed.
                    Case "Mareonverwaltung"

                        If RightView(RightNames.Mareonverwaltung) = True Then
                            Fenster.Show()

                            If Trim(ParameterWert) = String.Empty Then
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Mareonverwaltung?EParWert#AufrufInitFunction")
                            Else
                                Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Mareonverwaltung?" & ParameterWert & "#AufrufInitFunction")
                            End If

                        Else
                            Fenster.Close()
                            Fenster.Dispose()

                            Return False
                        End If

                    ' The address uses the spelling "VorgabeZeitenExport", with a capital Z, while
                    ' the case label has a lower-case z.
                    Case "VorgabezeitenExport"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/VorgabeZeitenExport?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/VorgabeZeitenExport?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Lohnarten"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Lohnarten?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Lohnarten?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Formelverwaltung"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Formelverwaltung?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Formelverwaltung?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Konten"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Konten?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Konten?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Dokumente"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Dokumente?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Dokumente?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Kalkulationswerte"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Kalkulationswerte?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Kalkulationswerte?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Protokolle"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Protokolle?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Protokolle?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Gespraechsnotizen"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Gespraechsnotizen?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Gespraechsnotizen?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "DatanormOnline"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/DatanormOnline?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/DatanormOnline?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "OPVerwaltung"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/OPVerwaltung?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/OPVerwaltung?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "FirmenStammHW"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/FirmenStammHW?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/FirmenStammHW?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "Lohnschnellerfassung"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/LohnschnellErfassung?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/LohnschnellErfassung?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    ' Handled like every other optional-parameter module: shown first, then
                    ' initialised with EParWert or the caller's query.
                    Case "StandardBelegGridTest"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/StandardBelegGridTest?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/StandardBelegGridTest?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    ' "KundenstammAlt" loads the Kundenstammverwaltung address, which differs from
                    ' the one used by the "Kundenstamm" case.
                    Case "KundenstammAlt"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Kundenstammverwaltung?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/Kundenstammverwaltung?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    ' The address segment is spelled "MobilCenter", while the case label is
                    ' "Mobilcenter".
                    Case "Mobilcenter"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/MobilCenter?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/MobilCenter?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    ' ListenAssistentSichten, FeldAttribute, AufkleberStamm, Grafiken and
                    ' Auswertung call Init with a second argument of True. ListenAssistentStamm
                    ' and every other case use the one-argument form.
                    Case "ListenAssistentSichten"
                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentSichten?EParWert#AufrufInitFunction", True)
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentSichten?" & ParameterWert & "#AufrufInitFunction", True)
                        End If

                    Case "ListenAssistentFeldAttribute"
                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentFeldAttribute?EParWert#AufrufInitFunction", True)
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentFeldAttribute?" & ParameterWert & "#AufrufInitFunction", True)
                        End If

                    ' Unlike the neighbouring ListenAssistent cases, this one calls Init without
                    ' the extra True argument.
                    Case "ListenAssistentStamm"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentStamm?EParWert#AufrufInitFunction")
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentStamm?" & ParameterWert & "#AufrufInitFunction")
                        End If

                    Case "ListenAssistentAufkleberStamm"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentAufkleberStamm?EParWert#AufrufInitFunction", True)
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentAufkleberStamm?" & ParameterWert & "#AufrufInitFunction", True)
                        End If

                    ' The case name is "ListenAssistentGrafiken", but the address segment is
                    ' "ListenAssistentSichtGrafik".
                    Case "ListenAssistentGrafiken"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentSichtGrafik?EParWert#AufrufInitFunction", True)
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentSichtGrafik?" & ParameterWert & "#AufrufInitFunction", True)
                        End If

                    Case "ListenAssistentAuswertung"

                        Fenster.Show()

                        If Trim(ParameterWert) = String.Empty Then
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentAuswertung?EParWert#AufrufInitFunction", True)
                        Else
                            Fenster.Init("dorrinex-net://App/Dorrinex/Handwerk/ListenAssistentAuswertung?" & ParameterWert & "#AufrufInitFunction", True)
                        End If

                    ' An unknown FormName disposes the container without showing it. The Select
                    ' then ends normally, so the steps after it still run and the function returns
                    ' True.
                    Case Else
                        Fenster.Dispose()
                End Select


            End If


            ''' ------------ Navi ------------
            GetActiveMdiChild.MenueAufrufInitContainer(CopyCont)
            ''' ------------------------------
            Dim span As Int64 = DateDiff(DateInterval.Second, Anfang, DateTime.Now)
            ' The duration is counted in whole seconds by DateDiff, so a load of a few tenths of a
            ' second shows as 0 in the status bar. It covers the instance check, window creation,
            ' Init and the navigation call on the active MDI child.
            BarStaticItemLoadPerformance.Caption = span.ToString

            'Setzen von Skinfarbe
            defaultLookAndFeel1.LookAndFeel.SetSkinStyle(_ALLSkin)
            ' The skin in _ALLSkin is applied to the default look-and-feel and also stored on the
            ' shared AppObj, so both hold the same value after every run that gets this far.
            AufrufListenAssistent.AppObj.Skin = _ALLSkin

            ' True is reached whenever no exception occurs and no rights check failed, including
            ' when the instance check returned -1 or the module name was unknown.
            Return True

        Catch ex As Exception
            ' Every exception from the check, window creation, Init or the later steps is passed
            ' to FehlerAuswertung with the current user and the Haupt_Fehler type.
            Call FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex, ADErrorType.Haupt_Fehler)

            ' The caller sees False both here and on a denied right, so the return value alone
            ' does not tell an error apart from missing permission.
            Return False
        End Try


    End Function
#End Region

End Class
