' Main ribbon window of the application. It applies the look-and-feel skin and fills the status
' bar with the user, database, date and time. It builds a skin menu from the registered skins and
' opens tool windows from ribbon buttons. Many button handlers follow one pattern: they search the
' open MDI children for a fixed Name and show the match, or else create a new child with that
' Name, so the Name set at creation is what keeps that tool to a single instance. The chosen skin
' is kept in AppObj.Skin, and the ribbon is handed to AppObj.RibbonMenue on load.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.LookAndFeel
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports System.IO
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Functions
Imports Dorrinex.Base.COM.Allgemein.AllgemeineForms
Imports DevExpress.Skins
Imports DevExpress.XtraBars.Helpers
Imports Dorrinex.Base.COM.Allgemein.DorrinexPLZ
Imports DevExpress.UserSkins


''' <summary>
''' Child forms below set MdiParent = Me, which requires this form to be an MDI container; as a
''' RibbonForm its title bar follows the active skin.
''' </summary>
Public Class TelteRexMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The shared constructor runs once, before the first instance exists, so bonus skins are
    ''' registered and form skinning is on before InitializeComponent and SetSkinStyle run in the
    ''' instance constructor.
    ''' </summary>
    Shared Sub New()
        BonusSkins.Register()
        DevExpress.Skins.SkinManager.EnableFormSkins()
    End Sub

    ''' <summary>
    ''' Applies the Dorrinex skin as soon as the designer components exist; Load later checks the
    ''' active skin again and falls back to Dorrinex if needed.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        defaultLookAndFeel1.LookAndFeel.SetSkinStyle("Dorrinex")

    End Sub

    ''' <summary>
    ''' Everything up to the skin fallback shares one Try, so an exception at any step skips all
    ''' later steps, the fallback included, and is reported through FehlerAuswertung; the help setup
    ''' runs in its own Try, whose exceptions are caught without a report.
    ''' </summary>
    Private Sub TelteRexMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim skinCont As SkinContainer
        Dim bbi As BarCheckItem
        Try
            'TelteRex_Load hier starten, da sonst die Meldung
            'kommt: Eigenschaft oder Index-Opertion konnte nicht gelesen werden
            Application.DoEvents()
            Me.WindowState = FormWindowState.Maximized
            'Verhindert, daß Tabs auf Off-Position gehen und Menü sich nach oben verschiebt
            rbcMain.ForceInitialize()
            ' Lets MDI child windows take the skin as well, not only top-level forms.
            DevExpress.Skins.SkinManager.EnableMdiFormSkins()

            DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
            stiUser.Caption = AppObj.User.ToString

            ' With server SRV and database Firma, the caption reads SRV.Firma/HW when the company
            ' data has MitArtikelstammHW set, otherwise SRV.Firma.
            If AppObj.HW.FirmendatenHW.MitArtikelstammHW = True Then
                stiDatenbank.Caption = AppObj.ServernameHW & "." & AppObj.DBName.ToString & "/HW"
            Else
                stiDatenbank.Caption = AppObj.ServernameHW & "." & AppObj.DBName.ToString
            End If

            ' Assumes the ribbon has at least one page; an empty Pages collection would throw here
            ' and skip the rest of the setup.
            rbcMain.SelectedPage = rbcMain.Pages(0)

            ' Only skins whose name contains "Office", or equals "Dorrinex" in any case, get a menu
            ' entry. Tag carries the skin name that OnPaintStyleClick applies.
            For Each skinCont In DevExpress.Skins.SkinManager.Default.Skins
                bbi = rbcMain.Items.CreateCheckItem(skinCont.SkinName, False)
                ' InStr returns the 1-based position or 0, so "Office 2019 Colorful" passes at
                ' position 1, "dorrinex" passes through UCase, and a skin such as "Black" gets no
                ' menu link.
                If InStr(skinCont.SkinName, "Office") <> 0 Or UCase(skinCont.SkinName) = "DORRINEX" Then
                    bbi.Tag = skinCont.SkinName
                    AddHandler bbi.ItemClick, AddressOf OnPaintStyleClick
                    misPaintStyle.ItemLinks.Add(bbi)
                End If
            Next
            stiDatum.Caption = Format(Now, "dd.MM.yyyy")
            ' Uses dots as the time separator, so 14:05:09 shows as 14.05.09.
            stiUhrzeit.Caption = Format(Now, "HH.mm.ss")

            ' OnPaintStyleClick updates AppObj.Skin again whenever the user picks a skin.
            AppObj.RibbonMenue = rbcMain
            AppObj.Skin = defaultLookAndFeel1.LookAndFeel.ActiveSkinName
            ' The active skin after loading must be an Office skin or Dorrinex, the same set
            ' offered in the skin menu. Anything else, including an empty name, falls back to
            ' Dorrinex. This test ignores case, while the InStr test for the menu uses the default
            ' comparison.
            If AppObj.Skin.Trim = "" Or AppObj.Skin.Trim.ToUpper.IndexOf("OFFICE") < 0 Then
                defaultLookAndFeel1.LookAndFeel.SetSkinStyle("Dorrinex")
                AppObj.Skin = "Dorrinex"
            End If
        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
        Try
            ' The Hilfe button sets the same namespace again before it opens help, so help is
            ' still available if this setup fails.
            PdfHelpProvider1.HelpNamespaceXml = "DORRINEX_Handwerk_TelteRex.xml"
            PdfHelpProvider1.SetShowHelp(Me, True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Show on an existing child makes it visible again, and Exit Sub prevents a second instance;
    ''' this tool alone is docked to fill the MDI client area.
    ''' </summary>
    Private Sub BarButtonItemIniDial_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemIniDial.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "IniDial" Then
                frm.Show()
                Exit Sub
            End If
        Next
        frm = New NeueDialogeXtraForm With {.Name = "IniDial", .MdiParent = Me, .Dock = DockStyle.Fill}
        frm.Show()
    End Sub

    ''' <summary>
    ''' The skin name is read back from ActiveSkinName rather than taken from the Tag, so
    ''' AppObj.Skin holds what the look-and-feel actually applied; any error leaves the previous
    ''' skin and AppObj.Skin unchanged.
    ''' </summary>
    Private Sub OnPaintStyleClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            defaultLookAndFeel1.LookAndFeel.SetSkinStyle(e.Item.Tag.ToString)
            AppObj.Skin = defaultLookAndFeel1.LookAndFeel.ActiveSkinName
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Check marks are refreshed each time the menu opens, by an exact, case-sensitive comparison
    ''' of each caption (the skin name) with the active skin. The CType expects every link in
    ''' misPaintStyle to be a BarCheckItem; any other item type added there would raise
    ''' InvalidCastException.
    ''' </summary>
    Private Sub misPaintStyle_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles misPaintStyle.Popup
        Dim biLink As BarItemLink
        For Each biLink In misPaintStyle.ItemLinks
            CType(biLink.Item, BarCheckItem).Checked = (biLink.Item.Caption = defaultLookAndFeel1.LookAndFeel.ActiveSkinName)
        Next
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one closes any open frmStep1, frmStep2 or frmStep3 and
    ''' always opens a new frmStep1, so the import starts again at its first step. MdiChildren
    ''' returns an array, so closing children inside the loop does not disturb the iteration.
    ''' </summary>
    Private Sub BarButtonItemImport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemImportST.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "frmStep3" Then
                frm.Close()
            End If
            If frm.Name = "frmStep2" Then
                frm.Close()
            End If
            If frm.Name = "frmStep1" Then
                frm.Close()
            End If
        Next
        frm = New Dorrinex.Base.COM.Allgemein.AllgemeineForms.frmStep1(1, "", "") With {.Name = "frmStep1", .MdiParent = Me}
        frm.Show()
    End Sub

    Private Sub BarButtonItemOutlook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemOutlook.ItemClick
    End Sub

    Private Sub BarButtonItemDataFinanz_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDataFinanz.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "Finanzamt" Then
                frm.Show()
                Exit Sub
            End If
        Next
        ' The lookup key is "Finanzamt", not the class name, so the search has to use this string.
        frm = New FrmGDPdu With {.Name = "Finanzamt", .MdiParent = Me}
        frm.Show()
    End Sub

    Private Sub BarButtonItemDataDB_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDataDB.ItemClick
    End Sub

    Private Sub BarButtonItemPLZ_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPLZ.ItemClick
        Try
            ' Only members of the admin group get a new PLZManager, on which Init(False) is called
            ' before PlzImportieren; this manager is not opened as an MDI child. Others get a
            ' warning only.
            If IstUserInAdmingruppe(AppObj.User) = True Then

                Dim frm As New PLZManager
                frm.Init(False)
                frm.PlzImportieren()
            Else
                FehlerAuswertung(AppObj.User, Nothing, ADErrorType.WarningButOK, "Diese Funktion kann nur mit dem Benutzer ""Admin"" aufgerufen werden.", , False)
            End If
            Try

            Catch ex As Exception

            End Try

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try

    End Sub

    Private Sub BarButtonItemBalArch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemBalArch.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "BelegeStammdatenLoeschenArchivieren" Then
                frm.Show()
                Exit Sub
            End If
        Next
        frm = New BelegeStammdatenLoeschenArchivieren() With {.Name = "BelegeStammdatenLoeschenArchivieren", .MdiParent = Me}
        frm.Show()
    End Sub

    Private Sub BarButtonItemWiederherstellen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemWiederherstellen.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "WiederherstellenBelege" Then
                frm.Show()
                Exit Sub
            End If
        Next
        frm = New WiederherstellenBelege() With {.Name = "WiederherstellenBelege", .MdiParent = Me}
        frm.Show()
    End Sub

    Private Sub BarButtonItemUebernahmeKundenDienstPlan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemUebernahmeKundenDienstPlan.ItemClick

    End Sub

    Private Sub BarButtonItemAktPreiseAtrStamm_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemAktPreiseAtrStamm.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "FrmAktualisiereArtikel" Then
                frm.Show()
                Exit Sub
            End If
        Next
        frm = New FrmAktualisiereArtikel() With {.Name = "FrmAktualisiereArtikel", .MdiParent = Me}
        frm.Show()
    End Sub

    Private Sub BarButtonItemKonvertArtStammHW_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemKonvertArtStammHW.ItemClick

    End Sub

    Private Sub BarButtonItemArtAufLager_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemArtAufLager.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "FrmArtikelLager" Then
                frm.Show()
                Exit Sub
            End If
        Next
        frm = New FrmArtikelLager() With {.Name = "FrmArtikelLager", .MdiParent = Me}
        frm.Show()
    End Sub

    Private Sub BarButtonItemInitEinspielen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemInitEinspielen.ItemClick
        Dim strMessage As String
        strMessage =
          "Die Funktion zum Einspielen von Init-Werten wurde in den ""DORRINEX SQL Server Explorer"" integriert." & vbCrLf & _
          " Soll nun der DORRINEX SQL Server Explorer gestartet werden?"
        ' FehlerAuswertung serves here as a Yes/No question, and only a Yes answer starts the
        ' external program.
        If FehlerAuswertung(AppObj.User, Nothing,
                         ADErrorType.QuestionYesNO, strMessage, ADErrButtonStyle.YesNo, False) = MsgBoxResult.Yes Then
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            ' The executable is expected in AppObj.EXEDIR under this exact file name.
            Process.Start(IO.Path.Combine(AppObj.EXEDIR, "Dorrinex.App.DorrinexSQLServerExplorer.exe"))
        End If
    End Sub

    Private Sub BarButtonItemDBService_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemDBService.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "DBServicex" Then
                frm.Show()
                Exit Sub
            End If
        Next
        ' The key "DBServicex" differs from the class name, and the search matches only this exact
        ' string.
        frm = New XtraFormDBServices With {.Name = "DBServicex", .MdiParent = Me}
        frm.Show()
    End Sub

    Private Sub BarButtonItemLaenderwaehrung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemLaenderwaehrung.ItemClick

    End Sub

    Private Sub BarButtonItemOPKill_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemOPKill.ItemClick
        ' The object is created by type name at run time, and the calls on the Object variable are
        ' late-bound. Finally disposes whatever the variable holds, after a normal close, after an
        ' exception and when creation returned False.
        Dim objStandardOPLoeschen As Object = Nothing

        Try
            If CreateObjectNET("Dorrinex.Base.HW.userControls.StandardOPLoeschen", "TestForm", objStandardOPLoeschen, True) = True Then
                objStandardOPLoeschen.ShowDialog()
            End If
        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        Finally
            If Not objStandardOPLoeschen Is Nothing Then
                objStandardOPLoeschen.Dispose()
                objStandardOPLoeschen = Nothing
            End If
        End Try
    End Sub

    Private Sub BarButtonItemMengenEKorr_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemMengenEKorr.ItemClick
        Dim frm As Form

        For Each frm In Me.MdiChildren
            If frm.Name = "MengenEKorr" Then
                frm.Show()
                Exit Sub
            End If
        Next
        frm = New MengeneinheitenKorrektur With {.Name = "MengenEKorr", .MdiParent = Me}
        frm.Show()
    End Sub

    Private Sub BarButtonItemNacharbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemNacharbeiten.ItemClick
        Dim frm As Form

        For Each frm In Me.MdiChildren
            If frm.Name = "DiverseNacharbeiten" Then
                frm.Show()
                Exit Sub
            End If
        Next
        ' DiverseNacharbeiten, and KorrigiereLL below, receive the application object through
        ' their AppObj property when they are created; other reused instances keep the one they
        ' got.
        frm = New DiverseNacharbeiten With {.Name = "DiverseNacharbeiten", .MdiParent = Me, .AppObj = AppObj}
        frm.Show()
    End Sub

    Private Sub BarButtonItemLLAnpassung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemLLAnpassung.ItemClick
        Dim frm As Form

        For Each frm In Me.MdiChildren
            If frm.Name = "KorrigiereLL" Then
                frm.Show()
                Exit Sub
            End If
        Next
        frm = New KorrigiereLL With {.Name = "KorrigiereLL", .MdiParent = Me, .AppObj = AppObj}
        frm.Show()
    End Sub

    Private Sub BarButtonItemSetupOP_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemSetupOP.ItemClick
        mnuSetup()
    End Sub

    ''' <summary>
    ''' Only a network server installation may open the setup dialog. For example, LocalInstallation
    ''' with an existing setup path is treated as NetzwerkInstallation_Server and opens the dialog,
    ''' while LocalInstallation without a path gets the warning.
    ''' </summary>
    Private Sub mnuSetup()
        ' Any failing call, the admin check included, is reported and ends the command, so
        ' neither branch runs on an unchecked state.
        On Error GoTo Fehler
        Dim objStartBasisfunktionen As New StartBasisFunctionen

        If IstUserInAdmingruppe(AppObj.User) = True Then
            objStartBasisfunktionen = New StartBasisFunctionen
            With objStartBasisfunktionen
                .check_SetupInstallationsart()
                ' The installation type is determined only when the check found none stored.
                If .isSetup_Installationsart_Vorhanden = False Then .Ermittle_SetupInstallationsart()
                objStartBasisfunktionen.check_SetupAction()
                objStartBasisfunktionen.check_SetupPfad(True)
                If .Setup_Installationsart = enInstallationsart.LocalInstallation And .isSetupPfad_vorhanden = True Then
                    .Setup_Installationsart = enInstallationsart.NetzwerkInstallation_Server
                End If
                If .Setup_Installationsart <> enInstallationsart.NetzwerkInstallation_Server Then
                    FehlerAuswertung(AppObj.User, Nothing,
                                     ADErrorType.WarningButOK, "Dieser Programmteil kann nur für einen Netzwerk-Arbeitsplatz gestartet werden.", , False)
                Else
                    ' If no setup action is stored, the dialog opens with SetupAction set to True.
                    If .isSetupAction_vorhanden = False Then
                        .SetupAction = True
                    End If
                    .Dialog_SetupParameter(0, .SetupAction, .SetupPfad)
                End If
            End With
            objStartBasisfunktionen = Nothing
        Else
            FehlerAuswertung(AppObj.User, Nothing,
                             ADErrorType.WarningButOK, "Dieser Programmteil kann nur von einem Benutzer mit Administratorrechten ausgeführt werden.", , False)
        End If
        ' Exit Sub keeps the normal path from falling through into the Fehler handler.
        Exit Sub

Fehler:
        ' Err.GetException turns the On Error state into an exception, so the shared reporter gets
        ' the same kind of input as in the Try blocks.
        FehlerAuswertung(AppObj.User, Err.GetException())
    End Sub

    Private Sub BarButtonItemRechProt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemRechProt.ItemClick


    End Sub

    ''' <summary>
    ''' The namespace and ShowHelp are set again before ShowHelpManually, so this does not depend on
    ''' the setup in Load having succeeded; errors are caught without a report.
    ''' </summary>
    Private Sub BarButtonItemHilfe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemHilfe.ItemClick
        Try
            PdfHelpProvider1.HelpNamespaceXml = "DORRINEX_Handwerk_TelteRex.xml"
            PdfHelpProvider1.SetShowHelp(Me, True)
            PdfHelpProvider1.ShowHelpManually(Me)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub BarButtonItemArtikelLoeschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemArtikelLoeschen.ItemClick
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = "GeloeschteArtikel" Then
                frm.Show()
                Exit Sub
            End If
        Next
        ' The lookup key "GeloeschteArtikel" drops the XtraForm prefix of the class name.
        frm = New XtraFormGeloeschteArtikel() With {.Name = "GeloeschteArtikel", .MdiParent = Me}
        frm.Show()
    End Sub

End Class
