<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TelteRexMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer = Nothing

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TelteRexMain))
        Me.rbcMain = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.BarButtonItemImportST = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemPLZ = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDataDB = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDataFinanz = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemOutlook = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemIniDial = New DevExpress.XtraBars.BarButtonItem()
        Me.stiStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.stiUser = New DevExpress.XtraBars.BarStaticItem()
        Me.stiDatenbank = New DevExpress.XtraBars.BarStaticItem()
        Me.miEinfuegeRichtung = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCapsLock = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNumLock = New DevExpress.XtraBars.BarButtonItem()
        Me.misPaintStyle = New DevExpress.XtraBars.BarSubItem()
        Me.bbiInsert = New DevExpress.XtraBars.BarButtonItem()
        Me.stiDatum = New DevExpress.XtraBars.BarStaticItem()
        Me.stiUhrzeit = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItemBalArch = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemWiederherstellen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemUebernahmeKundenDienstPlan = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemAktPreiseAtrStamm = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemKonvertArtStammHW = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemArtAufLager = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemInitEinspielen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDBService = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemLaenderwaehrung = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemOPKill = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemMengenEKorr = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemNacharbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemLLAnpassung = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemSetupOP = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemRechProt = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemHilfe = New DevExpress.XtraBars.BarButtonItem()
        Me.ribbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ribbonPageGroupImport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupBeleg = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupArtikel = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupDB = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupSEr = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupDel = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.BarStaticItemLoadPerformance = New DevExpress.XtraBars.BarStaticItem()
        Me.defaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel()
        Me.PdfHelpProvider1 = New Dorrinex.Framework.Windows.MFCUIBase.PDFHelpProvider()
        Me.BarButtonItemArtikelLoeschen = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.rbcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbcMain
        '
        Me.rbcMain.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rbcMain.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rbcMain.ExpandCollapseItem.Id = 0
        Me.rbcMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rbcMain.ExpandCollapseItem, Me.BarButtonItemImportST, Me.BarButtonItemPLZ, Me.BarButtonItemDataDB, Me.BarButtonItemDataFinanz, Me.BarButtonItemOutlook, Me.BarButtonItemIniDial, Me.stiStatus, Me.stiUser, Me.stiDatenbank, Me.miEinfuegeRichtung, Me.bbiCapsLock, Me.bbiNumLock, Me.misPaintStyle, Me.bbiInsert, Me.stiDatum, Me.stiUhrzeit, Me.BarButtonItemBalArch, Me.BarButtonItemWiederherstellen, Me.BarButtonItemUebernahmeKundenDienstPlan, Me.BarButtonItemAktPreiseAtrStamm, Me.BarButtonItemKonvertArtStammHW, Me.BarButtonItemArtAufLager, Me.BarButtonItemInitEinspielen, Me.BarButtonItemDBService, Me.BarButtonItemLaenderwaehrung, Me.BarButtonItemOPKill, Me.BarButtonItemMengenEKorr, Me.BarButtonItemNacharbeiten, Me.BarButtonItemLLAnpassung, Me.BarButtonItemSetupOP, Me.BarButtonItemRechProt, Me.BarButtonItemHilfe, Me.BarButtonItemArtikelLoeschen})
        Me.rbcMain.Location = New System.Drawing.Point(0, 0)
        Me.rbcMain.MaxItemId = 28
        Me.rbcMain.Name = "rbcMain"
        Me.rbcMain.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ribbonPage1})
        Me.rbcMain.QuickToolbarItemLinks.Add(Me.misPaintStyle)
        Me.rbcMain.Size = New System.Drawing.Size(1306, 146)
        Me.rbcMain.StatusBar = Me.RibbonStatusBar1
        '
        'BarButtonItemImportST
        '
        Me.BarButtonItemImportST.Caption = "Stammdaten"
        Me.BarButtonItemImportST.Hint = "Import Stammdaten"
        Me.BarButtonItemImportST.Id = 1
        Me.BarButtonItemImportST.ImageOptions.Image = CType(resources.GetObject("BarButtonItemImportST.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemImportST.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemImportST.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemImportST.Name = "BarButtonItemImportST"
        '
        'BarButtonItemPLZ
        '
        Me.BarButtonItemPLZ.Caption = "PLZ"
        Me.BarButtonItemPLZ.Hint = "Import Postleitzahlen"
        Me.BarButtonItemPLZ.Id = 2
        Me.BarButtonItemPLZ.ImageOptions.Image = CType(resources.GetObject("BarButtonItemPLZ.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemPLZ.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemPLZ.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemPLZ.Name = "BarButtonItemPLZ"
        '
        'BarButtonItemDataDB
        '
        Me.BarButtonItemDataDB.Caption = "Daten"
        Me.BarButtonItemDataDB.Enabled = False
        Me.BarButtonItemDataDB.Hint = "Daten aus Datenbank"
        Me.BarButtonItemDataDB.Id = 3
        Me.BarButtonItemDataDB.ImageOptions.Image = CType(resources.GetObject("BarButtonItemDataDB.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemDataDB.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemDataDB.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemDataDB.Name = "BarButtonItemDataDB"
        '
        'BarButtonItemDataFinanz
        '
        Me.BarButtonItemDataFinanz.Caption = "Finanzamt"
        Me.BarButtonItemDataFinanz.Hint = "Datenüberlassung Finanzamt"
        Me.BarButtonItemDataFinanz.Id = 4
        Me.BarButtonItemDataFinanz.ImageOptions.Image = CType(resources.GetObject("BarButtonItemDataFinanz.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemDataFinanz.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemDataFinanz.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemDataFinanz.Name = "BarButtonItemDataFinanz"
        '
        'BarButtonItemOutlook
        '
        Me.BarButtonItemOutlook.Caption = "Kontakte"
        Me.BarButtonItemOutlook.Enabled = False
        Me.BarButtonItemOutlook.Hint = "Outlook-Kontakte"
        Me.BarButtonItemOutlook.Id = 5
        Me.BarButtonItemOutlook.ImageOptions.Image = CType(resources.GetObject("BarButtonItemOutlook.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemOutlook.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemOutlook.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemOutlook.Name = "BarButtonItemOutlook"
        '
        'BarButtonItemIniDial
        '
        Me.BarButtonItemIniDial.Caption = "Alt/Neu"
        Me.BarButtonItemIniDial.Hint = "Umschalten Dialoge Alt/Neu"
        Me.BarButtonItemIniDial.Id = 6
        Me.BarButtonItemIniDial.ImageOptions.Image = CType(resources.GetObject("BarButtonItemIniDial.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemIniDial.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemIniDial.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemIniDial.Name = "BarButtonItemIniDial"
        '
        'stiStatus
        '
        Me.stiStatus.Id = 308
        Me.stiStatus.Name = "stiStatus"
        '
        'stiUser
        '
        Me.stiUser.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.stiUser.Caption = "User"
        Me.stiUser.Id = 183
        Me.stiUser.LeftIndent = 10
        Me.stiUser.Name = "stiUser"
        Me.stiUser.RightIndent = 10
        '
        'stiDatenbank
        '
        Me.stiDatenbank.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.stiDatenbank.Caption = "Datenbank"
        Me.stiDatenbank.Id = 182
        Me.stiDatenbank.LeftIndent = 10
        Me.stiDatenbank.Name = "stiDatenbank"
        Me.stiDatenbank.RightIndent = 10
        '
        'miEinfuegeRichtung
        '
        Me.miEinfuegeRichtung.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.miEinfuegeRichtung.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.miEinfuegeRichtung.Id = 186
        Me.miEinfuegeRichtung.ImageOptions.ImageIndex = 110
        Me.miEinfuegeRichtung.Name = "miEinfuegeRichtung"
        '
        'bbiCapsLock
        '
        Me.bbiCapsLock.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.bbiCapsLock.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.bbiCapsLock.Caption = "FEST"
        Me.bbiCapsLock.Id = 192
        Me.bbiCapsLock.Name = "bbiCapsLock"
        '
        'bbiNumLock
        '
        Me.bbiNumLock.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.bbiNumLock.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.bbiNumLock.Caption = "NUM"
        Me.bbiNumLock.Id = 193
        Me.bbiNumLock.Name = "bbiNumLock"
        '
        'misPaintStyle
        '
        Me.misPaintStyle.Caption = "Skin"
        Me.misPaintStyle.Id = 165
        Me.misPaintStyle.ImageOptions.ImageIndex = 26
        Me.misPaintStyle.Name = "misPaintStyle"
        '
        'bbiInsert
        '
        Me.bbiInsert.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.bbiInsert.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.bbiInsert.Caption = "EINF"
        Me.bbiInsert.Id = 194
        Me.bbiInsert.Name = "bbiInsert"
        '
        'stiDatum
        '
        Me.stiDatum.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.stiDatum.Caption = "dd.mm.yyyy"
        Me.stiDatum.Id = 180
        Me.stiDatum.LeftIndent = 10
        Me.stiDatum.Name = "stiDatum"
        Me.stiDatum.RightIndent = 10
        '
        'stiUhrzeit
        '
        Me.stiUhrzeit.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.stiUhrzeit.Caption = "00:00:00"
        Me.stiUhrzeit.Id = 181
        Me.stiUhrzeit.LeftIndent = 10
        Me.stiUhrzeit.Name = "stiUhrzeit"
        Me.stiUhrzeit.RightIndent = 10
        '
        'BarButtonItemBalArch
        '
        Me.BarButtonItemBalArch.Caption = " Löschen - archivieren"
        Me.BarButtonItemBalArch.Hint = "Belege/Stammdaten löschen - archivieren"
        Me.BarButtonItemBalArch.Id = 7
        Me.BarButtonItemBalArch.ImageOptions.Image = CType(resources.GetObject("BarButtonItemBalArch.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemBalArch.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemBalArch.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemBalArch.Name = "BarButtonItemBalArch"
        '
        'BarButtonItemWiederherstellen
        '
        Me.BarButtonItemWiederherstellen.Caption = "Wiederherstellen"
        Me.BarButtonItemWiederherstellen.Hint = "Wiederherstellen gelöschter Belege"
        Me.BarButtonItemWiederherstellen.Id = 8
        Me.BarButtonItemWiederherstellen.ImageOptions.Image = CType(resources.GetObject("BarButtonItemWiederherstellen.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemWiederherstellen.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemWiederherstellen.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemWiederherstellen.Name = "BarButtonItemWiederherstellen"
        '
        'BarButtonItemUebernahmeKundenDienstPlan
        '
        Me.BarButtonItemUebernahmeKundenDienstPlan.Caption = "Übernahme Belege in Kundendienstplan"
        Me.BarButtonItemUebernahmeKundenDienstPlan.Id = 9
        Me.BarButtonItemUebernahmeKundenDienstPlan.Name = "BarButtonItemUebernahmeKundenDienstPlan"
        Me.BarButtonItemUebernahmeKundenDienstPlan.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'BarButtonItemAktPreiseAtrStamm
        '
        Me.BarButtonItemAktPreiseAtrStamm.Caption = "Preise"
        Me.BarButtonItemAktPreiseAtrStamm.Hint = "Aktualisiere Preise Artikelstamm"
        Me.BarButtonItemAktPreiseAtrStamm.Id = 10
        Me.BarButtonItemAktPreiseAtrStamm.ImageOptions.Image = CType(resources.GetObject("BarButtonItemAktPreiseAtrStamm.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemAktPreiseAtrStamm.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemAktPreiseAtrStamm.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemAktPreiseAtrStamm.Name = "BarButtonItemAktPreiseAtrStamm"
        '
        'BarButtonItemKonvertArtStammHW
        '
        Me.BarButtonItemKonvertArtStammHW.Caption = "Konvertiere Artikelstamm für HW"
        Me.BarButtonItemKonvertArtStammHW.Id = 11
        Me.BarButtonItemKonvertArtStammHW.Name = "BarButtonItemKonvertArtStammHW"
        Me.BarButtonItemKonvertArtStammHW.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'BarButtonItemArtAufLager
        '
        Me.BarButtonItemArtAufLager.Caption = "Lager"
        Me.BarButtonItemArtAufLager.Hint = "Artikel auf Lager setzen"
        Me.BarButtonItemArtAufLager.Id = 12
        Me.BarButtonItemArtAufLager.ImageOptions.Image = CType(resources.GetObject("BarButtonItemArtAufLager.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemArtAufLager.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemArtAufLager.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemArtAufLager.Name = "BarButtonItemArtAufLager"
        '
        'BarButtonItemInitEinspielen
        '
        Me.BarButtonItemInitEinspielen.Caption = "→ Initdaten"
        Me.BarButtonItemInitEinspielen.Hint = "Einspielen Initdaten in neue Datenbank"
        Me.BarButtonItemInitEinspielen.Id = 13
        Me.BarButtonItemInitEinspielen.ImageOptions.Image = CType(resources.GetObject("BarButtonItemInitEinspielen.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemInitEinspielen.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemInitEinspielen.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemInitEinspielen.Name = "BarButtonItemInitEinspielen"
        '
        'BarButtonItemDBService
        '
        Me.BarButtonItemDBService.Caption = "Service"
        Me.BarButtonItemDBService.Hint = "Datenbank Service"
        Me.BarButtonItemDBService.Id = 14
        Me.BarButtonItemDBService.ImageOptions.Image = CType(resources.GetObject("BarButtonItemDBService.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemDBService.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemDBService.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemDBService.Name = "BarButtonItemDBService"
        '
        'BarButtonItemLaenderwaehrung
        '
        Me.BarButtonItemLaenderwaehrung.Caption = "Änderung Text Länderwährung"
        Me.BarButtonItemLaenderwaehrung.Id = 15
        Me.BarButtonItemLaenderwaehrung.Name = "BarButtonItemLaenderwaehrung"
        Me.BarButtonItemLaenderwaehrung.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'BarButtonItemOPKill
        '
        Me.BarButtonItemOPKill.Caption = "Op's löschen"
        Me.BarButtonItemOPKill.Id = 16
        Me.BarButtonItemOPKill.ImageOptions.Image = CType(resources.GetObject("BarButtonItemOPKill.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemOPKill.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemOPKill.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemOPKill.Name = "BarButtonItemOPKill"
        '
        'BarButtonItemMengenEKorr
        '
        Me.BarButtonItemMengenEKorr.Caption = "ME korrigieren"
        Me.BarButtonItemMengenEKorr.Id = 17
        Me.BarButtonItemMengenEKorr.ImageOptions.Image = CType(resources.GetObject("BarButtonItemMengenEKorr.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemMengenEKorr.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemMengenEKorr.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemMengenEKorr.Name = "BarButtonItemMengenEKorr"
        Me.BarButtonItemMengenEKorr.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'BarButtonItemNacharbeiten
        '
        Me.BarButtonItemNacharbeiten.Caption = "Nacharbeiten"
        Me.BarButtonItemNacharbeiten.Hint = "Diverse Nacharbeiten"
        Me.BarButtonItemNacharbeiten.Id = 18
        Me.BarButtonItemNacharbeiten.ImageOptions.Image = CType(resources.GetObject("BarButtonItemNacharbeiten.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemNacharbeiten.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemNacharbeiten.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemNacharbeiten.Name = "BarButtonItemNacharbeiten"
        '
        'BarButtonItemLLAnpassung
        '
        Me.BarButtonItemLLAnpassung.Caption = "List+Label"
        Me.BarButtonItemLLAnpassung.Hint = "Anpassungen List & Label für Bilddruck"
        Me.BarButtonItemLLAnpassung.Id = 19
        Me.BarButtonItemLLAnpassung.ImageOptions.Image = CType(resources.GetObject("BarButtonItemLLAnpassung.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemLLAnpassung.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemLLAnpassung.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemLLAnpassung.Name = "BarButtonItemLLAnpassung"
        '
        'BarButtonItemSetupOP
        '
        Me.BarButtonItemSetupOP.Caption = "Setup Optionen"
        Me.BarButtonItemSetupOP.Id = 20
        Me.BarButtonItemSetupOP.ImageOptions.Image = CType(resources.GetObject("BarButtonItemSetupOP.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemSetupOP.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemSetupOP.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemSetupOP.Name = "BarButtonItemSetupOP"
        '
        'BarButtonItemRechProt
        '
        Me.BarButtonItemRechProt.Caption = "Rechnungsausgangsliste Protokolle"
        Me.BarButtonItemRechProt.Id = 21
        Me.BarButtonItemRechProt.Name = "BarButtonItemRechProt"
        Me.BarButtonItemRechProt.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'BarButtonItemHilfe
        '
        Me.BarButtonItemHilfe.Caption = "Hilfe"
        Me.BarButtonItemHilfe.Id = 26
        Me.BarButtonItemHilfe.ImageOptions.Image = CType(resources.GetObject("BarButtonItemHilfe.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemHilfe.Name = "BarButtonItemHilfe"
        '
        'ribbonPage1
        '
        Me.ribbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ribbonPageGroupImport, Me.RibbonPageGroupExport, Me.RibbonPageGroupBeleg, Me.RibbonPageGroupArtikel, Me.RibbonPageGroupDB, Me.RibbonPageGroupSEr, Me.RibbonPageGroupDel, Me.RibbonPageGroup1})
        Me.ribbonPage1.Name = "ribbonPage1"
        Me.ribbonPage1.Text = "Start"
        '
        'ribbonPageGroupImport
        '
        Me.ribbonPageGroupImport.ItemLinks.Add(Me.BarButtonItemImportST)
        Me.ribbonPageGroupImport.ItemLinks.Add(Me.BarButtonItemPLZ)
        Me.ribbonPageGroupImport.Name = "ribbonPageGroupImport"
        Me.ribbonPageGroupImport.ShowCaptionButton = False
        Me.ribbonPageGroupImport.Text = "Import"
        '
        'RibbonPageGroupExport
        '
        Me.RibbonPageGroupExport.ItemLinks.Add(Me.BarButtonItemDataDB)
        Me.RibbonPageGroupExport.ItemLinks.Add(Me.BarButtonItemDataFinanz)
        Me.RibbonPageGroupExport.ItemLinks.Add(Me.BarButtonItemOutlook)
        Me.RibbonPageGroupExport.Name = "RibbonPageGroupExport"
        Me.RibbonPageGroupExport.ShowCaptionButton = False
        Me.RibbonPageGroupExport.Text = "Export"
        '
        'RibbonPageGroupBeleg
        '
        Me.RibbonPageGroupBeleg.ItemLinks.Add(Me.BarButtonItemBalArch)
        Me.RibbonPageGroupBeleg.ItemLinks.Add(Me.BarButtonItemWiederherstellen)
        Me.RibbonPageGroupBeleg.Name = "RibbonPageGroupBeleg"
        Me.RibbonPageGroupBeleg.ShowCaptionButton = False
        Me.RibbonPageGroupBeleg.Text = "Beleg"
        '
        'RibbonPageGroupArtikel
        '
        Me.RibbonPageGroupArtikel.ItemLinks.Add(Me.BarButtonItemAktPreiseAtrStamm)
        Me.RibbonPageGroupArtikel.ItemLinks.Add(Me.BarButtonItemArtAufLager)
        Me.RibbonPageGroupArtikel.ItemLinks.Add(Me.BarButtonItemArtikelLoeschen)
        Me.RibbonPageGroupArtikel.Name = "RibbonPageGroupArtikel"
        Me.RibbonPageGroupArtikel.ShowCaptionButton = False
        Me.RibbonPageGroupArtikel.Text = "Artikel"
        '
        'RibbonPageGroupDB
        '
        Me.RibbonPageGroupDB.ItemLinks.Add(Me.BarButtonItemInitEinspielen)
        Me.RibbonPageGroupDB.ItemLinks.Add(Me.BarButtonItemDBService)
        Me.RibbonPageGroupDB.Name = "RibbonPageGroupDB"
        Me.RibbonPageGroupDB.ShowCaptionButton = False
        Me.RibbonPageGroupDB.Text = "Datenbank"
        '
        'RibbonPageGroupSEr
        '
        Me.RibbonPageGroupSEr.ItemLinks.Add(Me.BarButtonItemIniDial)
        Me.RibbonPageGroupSEr.ItemLinks.Add(Me.BarButtonItemOPKill)
        Me.RibbonPageGroupSEr.ItemLinks.Add(Me.BarButtonItemMengenEKorr)
        Me.RibbonPageGroupSEr.ItemLinks.Add(Me.BarButtonItemNacharbeiten)
        Me.RibbonPageGroupSEr.ItemLinks.Add(Me.BarButtonItemLLAnpassung)
        Me.RibbonPageGroupSEr.ItemLinks.Add(Me.BarButtonItemSetupOP)
        Me.RibbonPageGroupSEr.Name = "RibbonPageGroupSEr"
        Me.RibbonPageGroupSEr.Text = "Sonstige Dienste"
        '
        'RibbonPageGroupDel
        '
        Me.RibbonPageGroupDel.ItemLinks.Add(Me.BarButtonItemLaenderwaehrung)
        Me.RibbonPageGroupDel.ItemLinks.Add(Me.BarButtonItemUebernahmeKundenDienstPlan)
        Me.RibbonPageGroupDel.ItemLinks.Add(Me.BarButtonItemKonvertArtStammHW)
        Me.RibbonPageGroupDel.ItemLinks.Add(Me.BarButtonItemRechProt)
        Me.RibbonPageGroupDel.Name = "RibbonPageGroupDel"
        Me.RibbonPageGroupDel.Text = "Obsolete Funktionen"
        Me.RibbonPageGroupDel.Visible = False
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemHilfe)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Hilfe"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.stiStatus)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.stiUser)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.stiDatenbank, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.miEinfuegeRichtung, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.bbiCapsLock, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.bbiNumLock, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.bbiInsert, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.stiDatum, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.stiUhrzeit, True)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 499)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.rbcMain
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1306, 23)
        '
        'BarStaticItemLoadPerformance
        '
        Me.BarStaticItemLoadPerformance.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.BarStaticItemLoadPerformance.Caption = "."
        Me.BarStaticItemLoadPerformance.Id = 242
        Me.BarStaticItemLoadPerformance.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarStaticItemLoadPerformance.ItemAppearance.Normal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BarStaticItemLoadPerformance.ItemAppearance.Normal.Options.UseFont = True
        Me.BarStaticItemLoadPerformance.ItemAppearance.Normal.Options.UseForeColor = True
        Me.BarStaticItemLoadPerformance.Name = "BarStaticItemLoadPerformance"
        '
        'defaultLookAndFeel1
        '
        Me.defaultLookAndFeel1.LookAndFeel.SkinName = "Dorrinex"
        '
        'PdfHelpProvider1
        '
        Me.PdfHelpProvider1.DefaultHelpString = ""
        Me.PdfHelpProvider1.HelpNamespaceXml = "dorrinex_rechteverwaltung.xml"
        '
        'BarButtonItemArtikelLoeschen
        '
        Me.BarButtonItemArtikelLoeschen.Caption = "Löschen"
        Me.BarButtonItemArtikelLoeschen.Id = 27
        Me.BarButtonItemArtikelLoeschen.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemArtikelLoeschen.Name = "BarButtonItemArtikelLoeschen"
        '
        'TelteRexMain
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1306, 522)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.rbcMain)
        Me.IsMdiContainer = True
        Me.Name = "TelteRexMain"
        Me.Ribbon = Me.rbcMain
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = "TelteRex"
        CType(Me.rbcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents rbcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Private ribbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Private ribbonPageGroupImport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents defaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents misPaintStyle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItemImportST As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemPLZ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemDataDB As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemDataFinanz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemOutlook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupBeleg As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroupArtikel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroupDB As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroupSEr As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemIniDial As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents stiStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stiUser As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stiDatenbank As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents miEinfuegeRichtung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCapsLock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNumLock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInsert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents stiDatum As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stiUhrzeit As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItemLoadPerformance As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents BarButtonItemBalArch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemWiederherstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemUebernahmeKundenDienstPlan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemAktPreiseAtrStamm As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemKonvertArtStammHW As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemArtAufLager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemInitEinspielen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemDBService As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemLaenderwaehrung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemOPKill As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemMengenEKorr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemNacharbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemLLAnpassung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemSetupOP As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemRechProt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupDel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemHilfe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PdfHelpProvider1 As Framework.Windows.MFCUIBase.PDFHelpProvider
    Friend WithEvents BarButtonItemArtikelLoeschen As DevExpress.XtraBars.BarButtonItem
End Class
