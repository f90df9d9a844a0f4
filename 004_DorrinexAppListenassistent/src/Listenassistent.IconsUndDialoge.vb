' Fills the form's two image lists with 16- and 32-pixel icons fetched by key from resource
' containers, and handles the toolbar and ribbon clicks for options, exit, help, system
' information and the postal-code import. Icon loading creates each container only while its field
' is still Nothing, then appends images in a fixed order, so the order of the calls decides the
' position each image ends up at. Each click handler builds a fresh helper object, either a
' modal-dialog caller or a PLZ manager, and keeps no state between clicks. Any exception goes to
' the shared error routine FehlerAuswertung together with the current user taken from
' AufrufListenAssistent.AppObj.
Partial Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Icons"

    ''' <summary>
    ''' Every image is appended to the end of its list, so a second call would append the whole set
    ''' again after the first. The positions counted in the numbered comments below therefore hold
    ''' only if this method runs once per form instance.
    ''' </summary>
    Private Sub LoadIconsAusRecource()
        ' Lazy creation: a container already assigned to the field is reused, and a new one is
        ' built only when the field is still Nothing.
        If _IconContainer16 Is Nothing Then
            _IconContainer16 = New Grafik.IconContainer16.Icons
        End If
        ' The numbered comments count positions from 1 in the order of the calls. Some keys are
        ' added twice, such as "Speichern" at 11 and 69, "Neu" at 7 and 71, "Loeschen" at 14 and
        ' 67, "Properties_16" at 39 and 43 and "Textbausteine" at 28 and 116. Each call fills its
        ' own slot, so deleting one duplicate shifts every later image down by one position.
        With imgCollection16
            '1
            .AddImage(_IconContainer16.GetImage("trash_16"))
            '2
            .AddImage(_IconContainer16.GetImage("Kopieren_16"))
            '3
            .AddImage(_IconContainer16.GetImage("Cut_16"))
            '4
            .AddImage(_IconContainer16.GetImage("Suchen"))
            '5
            .AddImage(_IconContainer16.GetImage("Hintergrundfarbe_16"))
            '6
            .AddImage(_IconContainer16.GetImage("Textfarbe_16"))
            '7
            .AddImage(_IconContainer16.GetImage("Neu"))
            '8
            .AddImage(_IconContainer16.GetImage("opened_folder_16"))
            '9
            .AddImage(_IconContainer16.GetImage("Paste_16"))
            '10
            .AddImage(_IconContainer16.GetImage("Drucken_Direkt"))
            '11
            .AddImage(_IconContainer16.GetImage("Speichern"))
            '12
            .AddImage(_IconContainer16.GetImage("undo_16"))
            '13
            .AddImage(_IconContainer16.GetImage("Close_16"))
            '14
            .AddImage(_IconContainer16.GetImage("Loeschen"))
            '15
            .AddImage(_IconContainer16.GetImage("Rechtschreibpruefung_16"))
            '16
            .AddImage(_IconContainer16.GetImage("Fettdruck_16"))
            '17
            .AddImage(_IconContainer16.GetImage("Kursiv_16"))
            '18
            .AddImage(_IconContainer16.GetImage("Unterstrichen_16"))
            '19
            .AddImage(_IconContainer16.GetImage("Linksbuendig_16"))
            '20
            .AddImage(_IconContainer16.GetImage("Zentrieren_16"))
            '21
            .AddImage(_IconContainer16.GetImage("Rechtsbuendig_16"))
            '22
            .AddImage(_IconContainer16.GetImage("DiscCopy_16"))
            '23
            .AddImage(_IconContainer16.GetImage("Beenden"))
            '24
            .AddImage(_IconContainer16.GetImage("redo_16"))
            '25
            .AddImage(_IconContainer16.GetImage("Home_16"))
            '26
            .AddImage(_IconContainer16.GetImage("Hilfe_16"))
            '27
            .AddImage(_IconContainer16.GetImage("paint_16"))
            '28
            .AddImage(_IconContainer16.GetImage("Textbausteine"))
            '29
            .AddImage(_IconContainer16.GetImage("Uhr_16"))
            '30
            .AddImage(_IconContainer16.GetImage("Search_Rot_16"))
            '31
            .AddImage(_IconContainer16.GetImage("Search_Blau_16"))
            '32
            .AddImage(_IconContainer16.GetImage("Search_Gruen_16"))
            '33
            .AddImage(_IconContainer16.GetImage("Search_Orange_16"))
            '34
            .AddImage(_IconContainer16.GetImage("Beleguebersicht_Rosa_16"))
            '35
            .AddImage(_IconContainer16.GetImage("Beleguebersicht_16"))
            '36
            .AddImage(_IconContainer16.GetImage("Beleguebersicht_Blau_16"))
            '37
            .AddImage(_IconContainer16.GetImage("Beleguebersicht_Gruen_16"))
            '38
            .AddImage(_IconContainer16.GetImage("Email"))
            '39
            .AddImage(_IconContainer16.GetImage("Properties_16"))
            '40
            .AddImage(_IconContainer16.GetImage("Word"))
            '41
            .AddImage(_IconContainer16.GetImage("Option_01_16"))
            '42
            .AddImage(_IconContainer16.GetImage("Syncro_16"))
            '43
            .AddImage(_IconContainer16.GetImage("Properties_16"))
            '44
            .AddImage(_IconContainer16.GetImage("PenBook_16"))
            '45
            .AddImage(_IconContainer16.GetImage("Zurueck"))
            '46
            .AddImage(_IconContainer16.GetImage("Anfang"))
            '47
            .AddImage(_IconContainer16.GetImage("Ende"))
            '48
            .AddImage(_IconContainer16.GetImage("Vor"))
            '49
            .AddImage(_IconContainer16.GetImage("Abschlagsrechnung_16"))
            '50
            .AddImage(_IconContainer16.GetImage("Wartungsrechnung_16"))
            '51
            .AddImage(_IconContainer16.GetImage("Wartungsauftrag_16"))
            '52
            .AddImage(_IconContainer16.GetImage("Schlussrechnung_16"))
            '53
            .AddImage(_IconContainer16.GetImage("Reparaturauftrag_16"))
            '54
            .AddImage(_IconContainer16.GetImage("Rechnung_16"))
            '55
            .AddImage(_IconContainer16.GetImage("Gutschrift_16"))
            '56
            .AddImage(_IconContainer16.GetImage("Auftragsbestaetigung_16"))
            '57
            .AddImage(_IconContainer16.GetImage("Auftrag_16"))
            '58
            .AddImage(_IconContainer16.GetImage("Angebot_16"))
            '59
            .AddImage(_IconContainer16.GetImage("Taglohnrechnung_16"))
            '60
            .AddImage(_IconContainer16.GetImage("DatanormOnline_16"))
            '61
            .AddImage(_IconContainer16.GetImage("LieferOnline_16"))
            '62
            .AddImage(_IconContainer16.GetImage("Lieferschein_16"))
            '63
            .AddImage(_IconContainer16.GetImage("Preispiegel_16"))
            '64
            .AddImage(_IconContainer16.GetImage("Wareneingang_16"))
            '65
            .AddImage(_IconContainer16.GetImage("Bestellung_16"))
            '66
            .AddImage(_IconContainer16.GetImage("Druckvorschau"))
            '67
            .AddImage(_IconContainer16.GetImage("Loeschen"))
            '68
            .AddImage(_IconContainer16.GetImage("ProjektMappe_16"))
            '69
            .AddImage(_IconContainer16.GetImage("Speichern"))
            '70
            .AddImage(_IconContainer16.GetImage("Drucken"))
            '71
            .AddImage(_IconContainer16.GetImage("Neu"))
            '72
            .AddImage(_IconContainer16.GetImage("Wartung_16"))
            '73
            .AddImage(_IconContainer16.GetImage("Mareon_16"))
            '74
            .AddImage(_IconContainer16.GetImage("LieferOnline2_16"))
            '75
            .AddImage(_IconContainer16.GetImage("OfficeListe2_16"))
            '76
            .AddImage(_IconContainer16.GetImage("Formular_16"))
            '77
            .AddImage(_IconContainer16.GetImage("Artikelstamm_16"))
            '78
            .AddImage(_IconContainer16.GetImage("Kundenstamm_16"))
            '79
            .AddImage(_IconContainer16.GetImage("Lieferant_16"))
            '80
            .AddImage(_IconContainer16.GetImage("Aufgabe2_16"))
            '81
            .AddImage(_IconContainer16.GetImage("Personal_16"))
            '82
            .AddImage(_IconContainer16.GetImage("Terminverwaltung2_16"))
            '83
            .AddImage(_IconContainer16.GetImage("Personalgruppen_16"))
            '84
            .AddImage(_IconContainer16.GetImage("Firmenstamm_16"))
            '85
            .AddImage(_IconContainer16.GetImage("EbeneVerbergen_16"))
            '86
            .AddImage(_IconContainer16.GetImage("AllesAnzeigen_16"))
            '87
            .AddImage(_IconContainer16.GetImage("AllesAuswaehlen_16"))
            '88
            .AddImage(_IconContainer16.GetImage("AllesVerbergen_16"))
            '89
            .AddImage(_IconContainer16.GetImage("EbeneAnzeigen_16"))
            '90
            .AddImage(_IconContainer16.GetImage("Wiedervorlage_16"))
            '91
            .AddImage(_IconContainer16.GetImage("Schnittstellen_16"))
            '92
            .AddImage(_IconContainer16.GetImage("DatanormOnline2_16"))
            '93
            .AddImage(_IconContainer16.GetImage("InhalteKopieren_16"))
            '94
            .AddImage(_IconContainer16.GetImage("InhalteEinfuegen_16"))
            '95
            .AddImage(_IconContainer16.GetImage("EinzelAufkleber_16"))
            '96
            .AddImage(_IconContainer16.GetImage("BelegEinlagern_16"))
            '97
            .AddImage(_IconContainer16.GetImage("BelegAuslagern_16"))
            '98
            .AddImage(_IconContainer16.GetImage("BelegAuslagernSupport_16"))
            '99
            .AddImage(_IconContainer16.GetImage("MSWord_16"))
            '100
            .AddImage(_IconContainer16.GetImage("ms_office_16"))
            '101
            .AddImage(_IconContainer16.GetImage("VorlageNeu_16"))
            '102
            .AddImage(_IconContainer16.GetImage("TeilbelegeEinAus_16"))
            '103
            .AddImage(_IconContainer16.GetImage("VorlageBearbeiten_16"))
            '104
            .AddImage(_IconContainer16.GetImage("Vorgabedatum_16"))
            '105
            .AddImage(_IconContainer16.GetImage("GeheZum_16"))
            '106
            .AddImage(_IconContainer16.GetImage("BelegVerlauf_16"))
            '107
            .AddImage(_IconContainer16.GetImage("Fertigmeldung_16"))
            '108
            .AddImage(_IconContainer16.GetImage("Vertrag_16"))
            '109
            .AddImage(_IconContainer16.GetImage("OffeneBestellung_16"))
            '110
            .AddImage(_IconContainer16.GetImage("PfeilUp_16"))
            '111
            .AddImage(_IconContainer16.GetImage("PfeilDown_16"))
            '112
            .AddImage(_IconContainer16.GetImage("FensterUntereinander_16"))
            '113
            .AddImage(_IconContainer16.GetImage("FensterListe_16"))
            '114
            .AddImage(_IconContainer16.GetImage("FensterNebeneinander_16"))
            '115
            .AddImage(_IconContainer16.GetImage("FensterUeberlappend_16"))
            '116
            .AddImage(_IconContainer16.GetImage("Textbausteine"))
            '117
            .AddImage(_IconContainer16.GetImage("Lohnarten_16"))
            '118
            .AddImage(_IconContainer16.GetImage("Formel_16"))
        End With

        ' The large icons come from a separate container with the same lazy creation rule, so the
        ' two sizes never share a container object.
        If _IconContainer32 Is Nothing Then
            _IconContainer32 = New Grafik.IconContainer32.Icons
        End If
        ' This list has its own numbering, which does not follow the small list. "Beenden" is 23rd
        ' among the small icons but 2nd here, and "Speichern" is 11th and 69th there but 8th and
        ' 43rd here, so a position valid in one list cannot be reused in the other. Keys without a
        ' size suffix, such as "Beenden", "Suchen", "Word" and "Email", are requested from both
        ' containers, and each container resolves the key on its own. "LieferOnline_32" and
        ' "Schnittstellen_32" each appear twice here, so removing either copy moves every image
        ' after it.
        With ImgCollection32
            '1
            .AddImage(_IconContainer32.GetImage("new_32"))
            '2
            .AddImage(_IconContainer32.GetImage("Beenden"))
            '3
            .AddImage(_IconContainer32.GetImage("Kopieren_32"))
            '4
            .AddImage(_IconContainer32.GetImage("Paste_32"))
            '5
            .AddImage(_IconContainer32.GetImage("Suchen"))
            '6
            .AddImage(_IconContainer32.GetImage("undo_32"))
            '7
            .AddImage(_IconContainer32.GetImage("Drucken_Direkt"))
            '8
            .AddImage(_IconContainer32.GetImage("Speichern"))
            '9
            .AddImage(_IconContainer32.GetImage("Close_32"))
            '10
            .AddImage(_IconContainer32.GetImage("opened_folder_32"))
            '11
            .AddImage(_IconContainer32.GetImage("Uhr_32"))
            '12
            .AddImage(_IconContainer32.GetImage("Beleguebersicht_32"))
            '13
            .AddImage(_IconContainer32.GetImage("Beleguebersicht_Rosa_32"))
            '14
            .AddImage(_IconContainer32.GetImage("Beleguebersicht_Blau_32"))
            '15
            .AddImage(_IconContainer32.GetImage("Beleguebersicht_Gruen_32"))
            '16
            .AddImage(_IconContainer32.GetImage("Word"))
            '17
            .AddImage(_IconContainer32.GetImage("Email"))
            '18
            .AddImage(_IconContainer32.GetImage("Properties_32"))
            '19
            .AddImage(_IconContainer32.GetImage("Word_Doc_32"))
            '20
            .AddImage(_IconContainer32.GetImage("Option_01_32"))
            '21
            .AddImage(_IconContainer32.GetImage("Syncro_32"))
            '22
            .AddImage(_IconContainer32.GetImage("Druckvorschau"))
            '23
            .AddImage(_IconContainer32.GetImage("Schnittstellen_32"))
            '24
            .AddImage(_IconContainer32.GetImage("Wartungsrechnung_32"))
            '25
            .AddImage(_IconContainer32.GetImage("Abschlagsrechnung_32"))
            '26
            .AddImage(_IconContainer32.GetImage("Angebot_32"))
            '27
            .AddImage(_IconContainer32.GetImage("Auftrag_32"))
            '28
            .AddImage(_IconContainer32.GetImage("Auftragsbestaetigung_32"))
            '29
            .AddImage(_IconContainer32.GetImage("DatanormOnline_32"))
            '30
            .AddImage(_IconContainer32.GetImage("Gutschrift_32"))
            '31
            .AddImage(_IconContainer32.GetImage("LieferOnline_32"))
            '32
            .AddImage(_IconContainer32.GetImage("Lieferschein_32"))
            '33
            .AddImage(_IconContainer32.GetImage("Preispiegel_32"))
            '34
            .AddImage(_IconContainer32.GetImage("Rechnung_32"))
            '35
            .AddImage(_IconContainer32.GetImage("Reparaturauftrag_32"))
            '36
            .AddImage(_IconContainer32.GetImage("Schlussrechnung_32"))
            '37
            .AddImage(_IconContainer32.GetImage("Taglohnrechnung_32"))
            '38
            .AddImage(_IconContainer32.GetImage("Wartungsauftrag_32"))
            '39
            .AddImage(_IconContainer32.GetImage("Wareneingang_32"))
            '40
            .AddImage(_IconContainer32.GetImage("Bestellung_32"))
            '41
            .AddImage(_IconContainer32.GetImage("Loeschen"))
            '42
            .AddImage(_IconContainer32.GetImage("ProjektMappe_32"))
            '43
            .AddImage(_IconContainer32.GetImage("Speichern"))
            '44
            .AddImage(_IconContainer32.GetImage("Drucken"))
            '45
            .AddImage(_IconContainer32.GetImage("Neu"))
            '46
            .AddImage(_IconContainer32.GetImage("Wartung_32"))
            '47
            .AddImage(_IconContainer32.GetImage("Mareon_32"))
            '48
            .AddImage(_IconContainer32.GetImage("LieferOnline_32"))
            '49
            .AddImage(_IconContainer32.GetImage("OfficeListe2_32"))
            '50
            .AddImage(_IconContainer32.GetImage("Formular_32"))
            '51
            .AddImage(_IconContainer32.GetImage("Artikelstamm_32"))
            '52
            .AddImage(_IconContainer32.GetImage("Kundenstamm_32"))
            '53
            .AddImage(_IconContainer32.GetImage("Lieferant_32"))
            '54
            .AddImage(_IconContainer32.GetImage("Aufgabe2_32"))
            '55
            .AddImage(_IconContainer32.GetImage("Personal_32"))
            '56
            .AddImage(_IconContainer32.GetImage("Terminverwaltung2_32"))
            '57
            .AddImage(_IconContainer32.GetImage("Personalgruppen_32"))
            '58
            .AddImage(_IconContainer32.GetImage("Firmenstamm_32"))
            '59
            .AddImage(_IconContainer32.GetImage("AllesVerbergen_32"))
            '60
            .AddImage(_IconContainer32.GetImage("AllesAnzeigen_32"))
            '61
            .AddImage(_IconContainer32.GetImage("AllesAuswaehlen_32"))
            '62
            .AddImage(_IconContainer32.GetImage("EbeneVerbergen_32"))
            '63
            .AddImage(_IconContainer32.GetImage("EbeneAnzeigen_32"))
            '64
            .AddImage(_IconContainer32.GetImage("Wiedervorlage_32"))
            '65
            .AddImage(_IconContainer32.GetImage("Schnittstellen_32"))
            '66
            .AddImage(_IconContainer32.GetImage("DatanormOnline2_32"))
            '67
            .AddImage(_IconContainer32.GetImage("InhalteKopieren_32"))
            '68
            .AddImage(_IconContainer32.GetImage("InhalteEinfuegen_32"))
            '69
            .AddImage(_IconContainer32.GetImage("EinzelAufkleber_32"))
            '70
            .AddImage(_IconContainer32.GetImage("BelegEinlagern_32"))
            '71
            .AddImage(_IconContainer32.GetImage("BelegAuslagern_32"))
            '72
            .AddImage(_IconContainer32.GetImage("BelegAuslagernSupport_32"))
            '73
            .AddImage(_IconContainer32.GetImage("ms_office_32"))
            '74
            .AddImage(_IconContainer32.GetImage("Word"))
            '75
            .AddImage(_IconContainer32.GetImage("TeilbelegeEinAus_32"))
            '76
            .AddImage(_IconContainer32.GetImage("VorlageBearbeiten_32"))
            '77
            .AddImage(_IconContainer32.GetImage("VorlageNeu_32"))
            '78
            .AddImage(_IconContainer32.GetImage("Vorgabedatum_32"))
            '79
            .AddImage(_IconContainer32.GetImage("GeheZum_32"))
            '80
            .AddImage(_IconContainer32.GetImage("BelegVerlauf_32"))
            '81
            .AddImage(_IconContainer32.GetImage("Fertigmeldung_32"))
            '82
            .AddImage(_IconContainer32.GetImage("Vertrag_32"))
            '83
            .AddImage(_IconContainer32.GetImage("OffeneBestellung_32"))
            '84
            .AddImage(_IconContainer32.GetImage("PfeilUp_32"))
            '85
            .AddImage(_IconContainer32.GetImage("PfeilDown_32"))
            '86
            .AddImage(_IconContainer32.GetImage("FensterUntereinander_32"))
            '87
            .AddImage(_IconContainer32.GetImage("FensterListe_32"))
            '88
            .AddImage(_IconContainer32.GetImage("FensterNebeneinander_32"))
            '89
            .AddImage(_IconContainer32.GetImage("FensterUeberlappend_32"))
            '90
            .AddImage(_IconContainer32.GetImage("trash_32"))
            '91
            .AddImage(_IconContainer32.GetImage("Entsperren_32"))
            '92
            .AddImage(_IconContainer32.GetImage("Textbausteine"))
            '93
            .AddImage(_IconContainer32.GetImage("Lohnarten_32"))
            '94
            .AddImage(_IconContainer32.GetImage("Formel_32"))
            '95
            .AddImage(_IconContainer32.GetImage("Systeminfo_32"))
        End With
    End Sub

#End Region

#Region "Symbolleisten Events"
    ''' <summary>
    ''' Toolbar button that opens the general options dialog with no category argument, unlike the
    ''' ribbon options item further down, which passes one.
    ''' </summary>
    Private Sub SimpleButtonOptionen_Click(sender As Object, e As EventArgs) Handles SimpleButtonOptionen.Click
        Try
            ' A new dialog helper is created on every click, so nothing from an earlier opening is
            ' carried over.
            Dim DialogauswahlOptionen As New Dorrinex.Base.COM.Allgemein.AllgemeineForms.AufrufModaleDialoge
            DialogauswahlOptionen.showOptionsDialogHW()
        Catch ex As Exception

            ' Errors are reported through the common routine together with the application user,
            ' which is the same pattern every handler in this class follows.
            Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex)
        End Try
    End Sub
    ''' <summary>
    ''' VB's End statement stops the whole process at once instead of closing just this form.
    ''' FormClosing handlers and pending Finally blocks do not run, and any unsaved state is lost.
    ''' </summary>
    Private Sub SimpleButtonBeenden_Click(sender As Object, e As EventArgs) Handles SimpleButtonBeenden.Click
        End
    End Sub

#End Region

#Region "RibbonControl Events"
    ''' <summary>
    ''' Collects product and version data from the assembly that contains this form and hands it to
    ''' the shared system-information dialog.
    ''' </summary>
    Private Sub miSystemInformationen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miSystemInformationen.ItemClick
        Try
            ' Every field starts as an empty string and is overwritten below. If any read throws,
            ' control jumps to the Catch and the dialog is not shown.
            Dim strProductname As String = ""
            Dim strVersion As String = ""
            Dim strAssemblyName As String = ""
            Dim strBuildnumber As String = ""
            Dim strPath As String = ""
            Dim strSubVersion As String = ""
            Dim strCopyRight As String = ""
            Dim strTrademark As String = ""
            Dim strCompany As String = ""

            ' Each value reads FileVersionInfo again from the executing assembly's file path. That
            ' is the file holding this code, which need not be the program's entry executable.
            strProductname = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName
            ' The numeric version parts are converted to strings implicitly. For a product version
            ' of 5.2.1234.0, strVersion becomes "5", strSubVersion "2" and strBuildnumber "1234",
            ' while the fourth, private part is not read at all.
            strVersion = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductMajorPart
            ' Name from the assembly's identity metadata, read through reflection and not from the
            ' version resource, so it can differ from the product name above.
            strAssemblyName = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name
            strBuildnumber = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductBuildPart
            strPath = System.Reflection.Assembly.GetExecutingAssembly.Location
            strSubVersion = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductMinorPart
            strCopyRight = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright()
            strTrademark = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).LegalTrademarks
            strCompany = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).CompanyName

            Dim DialogauswahlSystemInformation As New Dorrinex.Base.COM.Allgemein.AllgemeineForms.AufrufModaleDialoge
            ' The arguments are passed in a different order than they were read: path comes third,
            ' then major, minor and build. All nine parameters are strings, so a swapped argument
            ' still compiles and only shows up as wrong text in the dialog.
            DialogauswahlSystemInformation.showSystemInformationen(strProductname, strAssemblyName, strPath, strVersion,
                                                              strSubVersion, strBuildnumber, strCopyRight, strTrademark, strCompany)
        Catch ex As Exception
            ' Any failure while reading the file version data or showing the dialog ends up here
            ' and is reported for the current user.
            Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex)
        End Try
    End Sub
    Private Sub miHilfe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miHilfe.ItemClick
        ' Simulates an F1 keypress into whichever window is active. The help item has no help
        ' logic of its own and relies on the normal F1 handling of the focused form or control.
        SendKeys.Send("{F1}")
    End Sub
    ''' <summary>
    ''' Ribbon entry for the options dialog. It differs from the toolbar button only in the category
    ''' string it passes.
    ''' </summary>
    Private Sub miAppOptionen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles miAppOptionen.ItemClick

        Try
            Dim DialogauswahlOptionen As New Dorrinex.Base.COM.Allgemein.AllgemeineForms.AufrufModaleDialoge
            ' "KatEmail" is handed to the options dialog as its single argument, whereas the
            ' toolbar handler calls the same method without one.
            DialogauswahlOptionen.showOptionsDialogHW("KatEmail")
        Catch ex As Exception
            Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex)
        End Try
    End Sub

#End Region

#Region "Dorrinex-Systemverwaltung"
    ''' <summary>
    ''' Starts the postal-code import, but only for users who belong to the administrators group.
    ''' </summary>
    Private Sub BarButtonItemPLZImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPLZImport.ItemClick
        Try
            ' The gate is IstUserInAdmingruppe applied to the current application user, not a
            ' comparison with one fixed user name.
            Dim bIsUserAdministrator As Boolean = Base.HW.Allgemein.Funktionen.Functions.IstUserInAdmingruppe(AufrufListenAssistent.AppObj.User)
            If bIsUserAdministrator Then

                ' A new PLZ manager is created for each click and is initialised on that same
                ' instance before the import runs.
                Dim plzManager As New Base.COM.Allgemein.DorrinexPLZ.PLZManager
                plzManager.Init(False)
                plzManager.PlzImportieren()
            Else
                ' Other users get a message through the same error routine instead of the import.
                ' No exception is passed (Nothing), the message text is given explicitly, and
                ' False is passed as the final argument.
                Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, Nothing, , "Diese Funktion kann nur mit dem Benutzer ""Admin"" aufgerufen werden.", , False)
            End If
            Try

            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' The outer Catch covers the admin check, the manager's initialisation and the import
            ' itself, so an exception from any of them is reported for the current user.
            Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen.FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex)
        End Try

    End Sub
#End Region

End Class
