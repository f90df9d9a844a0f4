Partial Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Listenassistent))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.rbcMain = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.pmAppMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.pccBottom = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.SimpleButtonOptionen = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButtonBeenden = New DevExpress.XtraEditors.SimpleButton()
        Me.miVerarbeitungsdatum = New DevExpress.XtraBars.BarButtonItem()
        Me.miDruckerEinstellung = New DevExpress.XtraBars.BarButtonItem()
        Me.miTeilbelegeAusEinLagern = New DevExpress.XtraBars.BarButtonItem()
        Me.misSchnistellen = New DevExpress.XtraBars.BarButtonItem()
        Me.misOfficeAnbindung = New DevExpress.XtraBars.BarButtonItem()
        Me.miIndexAufbau = New DevExpress.XtraBars.BarButtonItem()
        Me.miSystemInformationen = New DevExpress.XtraBars.BarButtonItem()
        Me.ppcAppMenu = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.lblLetzeBelege = New DevExpress.XtraEditors.LabelControl()
        Me.imgCollection16 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.miEinfuegen = New DevExpress.XtraBars.BarButtonItem()
        Me.miAusschneiden = New DevExpress.XtraBars.BarButtonItem()
        Me.miKopieren = New DevExpress.XtraBars.BarButtonItem()
        Me.miEnde = New DevExpress.XtraBars.BarButtonItem()
        Me.miUeberweisungstraeger = New DevExpress.XtraBars.BarButtonItem()
        Me.miDirektdruck = New DevExpress.XtraBars.BarButtonItem()
        Me.miDruckerauswahl = New DevExpress.XtraBars.BarButtonItem()
        Me.miAktivitaeten = New DevExpress.XtraBars.BarButtonItem()
        Me.imAuftragsuebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miMontageauftragsuebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miOffeneBestellungen = New DevExpress.XtraBars.BarButtonItem()
        Me.miBeleguebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.misWareneingang = New DevExpress.XtraBars.BarSubItem()
        Me.miSyncronisieren = New DevExpress.XtraBars.BarButtonItem()
        Me.miVorlageErstellen = New DevExpress.XtraBars.BarButtonItem()
        Me.miAppOptionen = New DevExpress.XtraBars.BarButtonItem()
        Me.miVorlageBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.miMonteurberichtFaellig = New DevExpress.XtraBars.BarButtonItem()
        Me.miWartungsrechnungFaellig = New DevExpress.XtraBars.BarButtonItem()
        Me.misBelegUebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miAuftragsUebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miMontageUebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miVorschau = New DevExpress.XtraBars.BarButtonItem()
        Me.misVorlagen = New DevExpress.XtraBars.BarSubItem()
        Me.miFremdDokument = New DevExpress.XtraBars.BarButtonItem()
        Me.miOfficeOptionen = New DevExpress.XtraBars.BarButtonItem()
        Me.miDatanorm = New DevExpress.XtraBars.BarButtonItem()
        Me.miGaebSchnittstelle = New DevExpress.XtraBars.BarButtonItem()
        Me.misGaeb = New DevExpress.XtraBars.BarSubItem()
        Me.miGaebAusgeben = New DevExpress.XtraBars.BarButtonItem()
        Me.miLieferantenOnline = New DevExpress.XtraBars.BarButtonItem()
        Me.misBelege = New DevExpress.XtraBars.BarSubItem()
        Me.miAngebot = New DevExpress.XtraBars.BarButtonItem()
        Me.miAuftrag = New DevExpress.XtraBars.BarButtonItem()
        Me.miWartungsAuftrag = New DevExpress.XtraBars.BarButtonItem()
        Me.miReparaturAuftrag = New DevExpress.XtraBars.BarButtonItem()
        Me.miLieferschein = New DevExpress.XtraBars.BarButtonItem()
        Me.miAuftragsbestaetigung = New DevExpress.XtraBars.BarButtonItem()
        Me.miTaglohnrechnung = New DevExpress.XtraBars.BarButtonItem()
        Me.miRechnung = New DevExpress.XtraBars.BarButtonItem()
        Me.miAbschlagsRechnung = New DevExpress.XtraBars.BarButtonItem()
        Me.miSchlussRechnung = New DevExpress.XtraBars.BarButtonItem()
        Me.miWartungsRechnung = New DevExpress.XtraBars.BarButtonItem()
        Me.miSammelRechnung = New DevExpress.XtraBars.BarButtonItem()
        Me.miGutschrift = New DevExpress.XtraBars.BarButtonItem()
        Me.miBestellung = New DevExpress.XtraBars.BarButtonItem()
        Me.miBestellSchnell = New DevExpress.XtraBars.BarButtonItem()
        Me.miWareneingang = New DevExpress.XtraBars.BarButtonItem()
        Me.stiStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem67 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.miProjektMappe = New DevExpress.XtraBars.BarButtonItem()
        Me.miDesigner = New DevExpress.XtraBars.BarButtonItem()
        Me.miFirmenstamm = New DevExpress.XtraBars.BarButtonItem()
        Me.miPersonalgruppen = New DevExpress.XtraBars.BarButtonItem()
        Me.misDrucken = New DevExpress.XtraBars.BarButtonItem()
        Me.pmDrucken = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.miAllesAuswaehlen = New DevExpress.XtraBars.BarButtonItem()
        Me.miInhalteKopieren = New DevExpress.XtraBars.BarButtonItem()
        Me.miInhalteEinfuegen = New DevExpress.XtraBars.BarButtonItem()
        Me.miEbeneVerbergen = New DevExpress.XtraBars.BarButtonItem()
        Me.misGliederung = New DevExpress.XtraBars.BarSubItem()
        Me.miEbeneAnzeigen = New DevExpress.XtraBars.BarButtonItem()
        Me.miAllesAnzeigen = New DevExpress.XtraBars.BarButtonItem()
        Me.miAllesVerbergen = New DevExpress.XtraBars.BarButtonItem()
        Me.misGeheZum = New DevExpress.XtraBars.BarButtonItem()
        Me.miDatanormBildZuweisen = New DevExpress.XtraBars.BarButtonItem()
        Me.miElektroKatalog = New DevExpress.XtraBars.BarButtonItem()
        Me.miWiedervorlageErstellen = New DevExpress.XtraBars.BarButtonItem()
        Me.miEinzeldruckAufkleber = New DevExpress.XtraBars.BarButtonItem()
        Me.miBelegAuslagernSupport = New DevExpress.XtraBars.BarButtonItem()
        Me.miBelegAuslagern = New DevExpress.XtraBars.BarButtonItem()
        Me.miBelegEinlagern = New DevExpress.XtraBars.BarButtonItem()
        Me.miMSWord = New DevExpress.XtraBars.BarButtonItem()
        Me.BMdiChildList = New DevExpress.XtraBars.BarMdiChildrenListItem()
        Me.misPaintStyle = New DevExpress.XtraBars.BarSubItem()
        Me.miBelegverlauf = New DevExpress.XtraBars.BarButtonItem()
        Me.miKundenstammblatt = New DevExpress.XtraBars.BarButtonItem()
        Me.miBestelluebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miLieferscheinUebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miRechnungsUebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miPreisspiegelUebersicht = New DevExpress.XtraBars.BarButtonItem()
        Me.miFertigmeldung = New DevExpress.XtraBars.BarButtonItem()
        Me.miKundendienstplan = New DevExpress.XtraBars.BarButtonItem()
        Me.miStandortverwaltung = New DevExpress.XtraBars.BarButtonItem()
        Me.miWartungsvertraege = New DevExpress.XtraBars.BarButtonItem()
        Me.miBestellSchnellErfassung = New DevExpress.XtraBars.BarButtonItem()
        Me.miHilfe = New DevExpress.XtraBars.BarButtonItem()
        Me.stiDatum = New DevExpress.XtraBars.BarStaticItem()
        Me.stiUhrzeit = New DevExpress.XtraBars.BarStaticItem()
        Me.stiDatenbank = New DevExpress.XtraBars.BarStaticItem()
        Me.stiUser = New DevExpress.XtraBars.BarStaticItem()
        Me.miEinfuegeRichtung = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCapsLock = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNumLock = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiInsert = New DevExpress.XtraBars.BarButtonItem()
        Me.miBarMdiChildUeberlappend = New DevExpress.XtraBars.BarButtonItem()
        Me.miBarMdiChildUntereinander = New DevExpress.XtraBars.BarButtonItem()
        Me.BarMdiChildList = New DevExpress.XtraBars.BarMdiChildrenListItem()
        Me.miOptionen = New DevExpress.XtraBars.BarButtonItem()
        Me.miEldanorm = New DevExpress.XtraBars.BarButtonItem()
        Me.miElmer = New DevExpress.XtraBars.BarButtonItem()
        Me.miLowey = New DevExpress.XtraBars.BarButtonItem()
        Me.miVorgabezeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.miOenorm = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemPLZImport = New DevExpress.XtraBars.BarButtonItem()
        Me.misOnlineZugangsdaten = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.miAdressenstamm = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItemLoadPerformance = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup()
        Me.miRechnungsAusgangsListe = New DevExpress.XtraBars.BarButtonItem()
        Me.miRechnungsEingangsListe = New DevExpress.XtraBars.BarButtonItem()
        Me.miRechnungsAusgangsListeProtokolle = New DevExpress.XtraBars.BarButtonItem()
        Me.miLohnSchnellErfassung = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemFirmanstamm = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemSichten = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDruckerzuordnungen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemFeldattribute = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemAlleAufkleber = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemAufkleber = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemIndividuelleAufkleber = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemListendefinitionen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemIndividuelleListen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemAlleListen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemVerarbeitungsdatum = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemSichGrafik = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemHilfe = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemVerardat = New DevExpress.XtraBars.BarButtonItem()
        Me.ImgCollection32 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonMiniToolbar1 = New DevExpress.XtraBars.Ribbon.RibbonMiniToolbar(Me.components)
        Me.RibbonMiniToolbar2 = New DevExpress.XtraBars.Ribbon.RibbonMiniToolbar(Me.components)
        Me.RibbonMiniToolbar3 = New DevExpress.XtraBars.Ribbon.RibbonMiniToolbar(Me.components)
        Me.rbpStart = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAuswertungen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgStartTermin = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgStammdaten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgStartBestellwesenWartung = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgProtokoll = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.miBarMdiChildNebeneinander = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroupsonstiges = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rbpVerwaltung = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rbgProjekte = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rbpAuswertungen = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rbpStammdaten = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rbgStammdaten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rbpExtras = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rbgEntsperren = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rbpAnsicht = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgMdiCildList = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.pmSchnittstellen = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmOffice = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmUebersichtBelege = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pEMailAllgemein = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmWartung = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmBestellung = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.defaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.pmBearbeiten = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.mbtnNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.pmStammdaten = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.TimerUhrzeit = New System.Windows.Forms.Timer(Me.components)
        Me.DockManager2 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.HeuteBildschirm = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.PdfHelpProvider1 = New Dorrinex.Framework.Windows.MFCUIBase.PDFHelpProvider()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.rbcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmAppMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pccBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pccBottom.SuspendLayout()
        CType(Me.ppcAppMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppcAppMenu.SuspendLayout()
        CType(Me.imgCollection16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmDrucken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCollection32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmSchnittstellen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmUebersichtBelege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pEMailAllgemein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmWartung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmBestellung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmBearbeiten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmStammdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeuteBildschirm.SuspendLayout()
        Me.DockPanel1Container.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbcMain
        '
        Me.rbcMain.ApplicationButtonDropDownControl = Me.pmAppMenu
        Me.rbcMain.ApplicationButtonText = Nothing
        Me.rbcMain.ApplicationIcon = CType(resources.GetObject("rbcMain.ApplicationIcon"), System.Drawing.Bitmap)
        Me.rbcMain.AutoSizeItems = True
        Me.rbcMain.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Bearbeiten", New System.Guid("91b729bb-2410-4db9-b8a8-2b02d5c20753"))})
        Me.rbcMain.ExpandCollapseItem.Id = 0
        Me.rbcMain.Images = Me.imgCollection16
        Me.rbcMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rbcMain.ExpandCollapseItem, Me.miEinfuegen, Me.miAusschneiden, Me.miKopieren, Me.miEnde, Me.miUeberweisungstraeger, Me.miDirektdruck, Me.miDruckerauswahl, Me.miAktivitaeten, Me.imAuftragsuebersicht, Me.miMontageauftragsuebersicht, Me.miOffeneBestellungen, Me.miBeleguebersicht, Me.misWareneingang, Me.miSyncronisieren, Me.miVorlageErstellen, Me.miAppOptionen, Me.miVorlageBearbeiten, Me.miMonteurberichtFaellig, Me.miWartungsrechnungFaellig, Me.misBelegUebersicht, Me.miAuftragsUebersicht, Me.miMontageUebersicht, Me.miVorschau, Me.misVorlagen, Me.miFremdDokument, Me.miOfficeOptionen, Me.miDatanorm, Me.miGaebSchnittstelle, Me.misGaeb, Me.miGaebAusgeben, Me.miLieferantenOnline, Me.miDruckerEinstellung, Me.misBelege, Me.miAngebot, Me.miAuftrag, Me.miWartungsAuftrag, Me.miReparaturAuftrag, Me.miLieferschein, Me.miAuftragsbestaetigung, Me.miTaglohnrechnung, Me.miRechnung, Me.miAbschlagsRechnung, Me.miSchlussRechnung, Me.miWartungsRechnung, Me.miSammelRechnung, Me.miGutschrift, Me.miBestellung, Me.miBestellSchnell, Me.miWareneingang, Me.stiStatus, Me.BarButtonItem67, Me.BarButtonItem1, Me.miProjektMappe, Me.miDesigner, Me.miFirmenstamm, Me.miPersonalgruppen, Me.misSchnistellen, Me.misDrucken, Me.miAllesAuswaehlen, Me.miInhalteKopieren, Me.miInhalteEinfuegen, Me.miEbeneVerbergen, Me.misGliederung, Me.miEbeneAnzeigen, Me.miAllesAnzeigen, Me.miAllesVerbergen, Me.misGeheZum, Me.miDatanormBildZuweisen, Me.miElektroKatalog, Me.miVerarbeitungsdatum, Me.miWiedervorlageErstellen, Me.misOfficeAnbindung, Me.miIndexAufbau, Me.miTeilbelegeAusEinLagern, Me.miEinzeldruckAufkleber, Me.miBelegAuslagernSupport, Me.miBelegAuslagern, Me.miBelegEinlagern, Me.miMSWord, Me.BMdiChildList, Me.misPaintStyle, Me.miBelegverlauf, Me.miKundenstammblatt, Me.miBestelluebersicht, Me.miLieferscheinUebersicht, Me.miRechnungsUebersicht, Me.miPreisspiegelUebersicht, Me.miFertigmeldung, Me.miKundendienstplan, Me.miStandortverwaltung, Me.miWartungsvertraege, Me.miBestellSchnellErfassung, Me.miHilfe, Me.stiDatum, Me.stiUhrzeit, Me.stiDatenbank, Me.stiUser, Me.miEinfuegeRichtung, Me.bbiCapsLock, Me.bbiNumLock, Me.bbiInsert, Me.miBarMdiChildUeberlappend, Me.miBarMdiChildUntereinander, Me.BarMdiChildList, Me.miOptionen, Me.miEldanorm, Me.miElmer, Me.miLowey, Me.miVorgabezeiten, Me.miOenorm, Me.miSystemInformationen, Me.BarButtonItemPLZImport, Me.misOnlineZugangsdaten, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItem5, Me.BarButtonItem6, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.miAdressenstamm, Me.BarStaticItemLoadPerformance, Me.BarButtonGroup1, Me.miRechnungsAusgangsListe, Me.miRechnungsEingangsListe, Me.miRechnungsAusgangsListeProtokolle, Me.miLohnSchnellErfassung, Me.BarButtonItemFirmanstamm, Me.BarButtonItemSichten, Me.BarButtonItemDruckerzuordnungen, Me.BarButtonItemFeldattribute, Me.BarButtonItemAlleAufkleber, Me.BarButtonItemAufkleber, Me.BarButtonItemIndividuelleAufkleber, Me.BarButtonItemListendefinitionen, Me.BarButtonItemIndividuelleListen, Me.BarButtonItemAlleListen, Me.BarButtonItemVerarbeitungsdatum, Me.BarButtonItemSichGrafik, Me.BarButtonItemHilfe, Me.BarButtonItemVerardat})
        Me.rbcMain.LargeImages = Me.ImgCollection32
        Me.rbcMain.Location = New System.Drawing.Point(0, 0)
        Me.rbcMain.MaxItemId = 329
        Me.rbcMain.MiniToolbars.Add(Me.RibbonMiniToolbar1)
        Me.rbcMain.MiniToolbars.Add(Me.RibbonMiniToolbar2)
        Me.rbcMain.MiniToolbars.Add(Me.RibbonMiniToolbar3)
        Me.rbcMain.Name = "rbcMain"
        Me.rbcMain.PageHeaderItemLinks.Add(Me.miHilfe)
        Me.rbcMain.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rbpStart, Me.rbpVerwaltung, Me.rbpAuswertungen, Me.rbpStammdaten, Me.rbpExtras, Me.rbpAnsicht})
        Me.rbcMain.Size = New System.Drawing.Size(1154, 144)
        Me.rbcMain.StatusBar = Me.RibbonStatusBar
        Me.rbcMain.Toolbar.ItemLinks.Add(Me.misPaintStyle)
        '
        'pmAppMenu
        '
        Me.pmAppMenu.BottomPaneControlContainer = Me.pccBottom
        Me.pmAppMenu.ItemLinks.Add(Me.miVerarbeitungsdatum, True)
        Me.pmAppMenu.ItemLinks.Add(Me.miDruckerEinstellung, True)
        Me.pmAppMenu.ItemLinks.Add(Me.miTeilbelegeAusEinLagern)
        Me.pmAppMenu.ItemLinks.Add(Me.misSchnistellen, True)
        Me.pmAppMenu.ItemLinks.Add(Me.misOfficeAnbindung)
        Me.pmAppMenu.ItemLinks.Add(Me.miIndexAufbau, True)
        Me.pmAppMenu.ItemLinks.Add(Me.miSystemInformationen, True)
        Me.pmAppMenu.Name = "pmAppMenu"
        Me.pmAppMenu.Ribbon = Me.rbcMain
        Me.pmAppMenu.RightPaneControlContainer = Me.ppcAppMenu
        Me.pmAppMenu.ShowRightPane = True
        '
        'pccBottom
        '
        Me.pccBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pccBottom.Appearance.Options.UseBackColor = True
        Me.pccBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.pccBottom.Controls.Add(Me.SimpleButtonOptionen)
        Me.pccBottom.Controls.Add(Me.SimpleButtonBeenden)
        Me.pccBottom.Location = New System.Drawing.Point(440, 577)
        Me.pccBottom.Name = "pccBottom"
        Me.pccBottom.Ribbon = Me.rbcMain
        Me.pccBottom.Size = New System.Drawing.Size(264, 28)
        Me.pccBottom.TabIndex = 14
        Me.pccBottom.Visible = False
        '
        'SimpleButtonOptionen
        '
        Me.SimpleButtonOptionen.AllowFocus = False
        Me.SimpleButtonOptionen.ImageIndex = 13
        Me.SimpleButtonOptionen.Location = New System.Drawing.Point(21, 3)
        Me.SimpleButtonOptionen.Name = "SimpleButtonOptionen"
        Me.SimpleButtonOptionen.Size = New System.Drawing.Size(108, 21)
        Me.SimpleButtonOptionen.TabIndex = 1
        Me.SimpleButtonOptionen.Text = "DORRINEX &Optionen"
        '
        'SimpleButtonBeenden
        '
        Me.SimpleButtonBeenden.AllowFocus = False
        Me.SimpleButtonBeenden.ImageIndex = 13
        Me.SimpleButtonBeenden.Location = New System.Drawing.Point(137, 3)
        Me.SimpleButtonBeenden.Name = "SimpleButtonBeenden"
        Me.SimpleButtonBeenden.Size = New System.Drawing.Size(108, 21)
        Me.SimpleButtonBeenden.TabIndex = 0
        Me.SimpleButtonBeenden.Text = "DORRINEX &beenden"
        '
        'miVerarbeitungsdatum
        '
        Me.miVerarbeitungsdatum.Caption = "Verarbeitungsdatum setzen"
        Me.miVerarbeitungsdatum.Id = 153
        Me.miVerarbeitungsdatum.ImageIndex = 103
        Me.miVerarbeitungsdatum.LargeImageIndex = 77
        Me.miVerarbeitungsdatum.Name = "miVerarbeitungsdatum"
        '
        'miDruckerEinstellung
        '
        Me.miDruckerEinstellung.Caption = "Druckerzuordnung"
        Me.miDruckerEinstellung.Description = "Startet den Verwaltungsdialog für die Druckerzuordnung"
        Me.miDruckerEinstellung.Id = 88
        Me.miDruckerEinstellung.ImageIndex = 40
        Me.miDruckerEinstellung.Name = "miDruckerEinstellung"
        '
        'miTeilbelegeAusEinLagern
        '
        Me.miTeilbelegeAusEinLagern.Id = 318
        Me.miTeilbelegeAusEinLagern.Name = "miTeilbelegeAusEinLagern"
        '
        'misSchnistellen
        '
        Me.misSchnistellen.Id = 313
        Me.misSchnistellen.Name = "misSchnistellen"
        '
        'misOfficeAnbindung
        '
        Me.misOfficeAnbindung.Id = 316
        Me.misOfficeAnbindung.Name = "misOfficeAnbindung"
        '
        'miIndexAufbau
        '
        Me.miIndexAufbau.Id = 317
        Me.miIndexAufbau.Name = "miIndexAufbau"
        '
        'miSystemInformationen
        '
        Me.miSystemInformationen.Id = 325
        Me.miSystemInformationen.Name = "miSystemInformationen"
        '
        'ppcAppMenu
        '
        Me.ppcAppMenu.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.ppcAppMenu.Controls.Add(Me.lblLetzeBelege)
        Me.ppcAppMenu.Location = New System.Drawing.Point(440, 432)
        Me.ppcAppMenu.Name = "ppcAppMenu"
        Me.ppcAppMenu.Ribbon = Me.rbcMain
        Me.ppcAppMenu.Size = New System.Drawing.Size(284, 139)
        Me.ppcAppMenu.TabIndex = 4
        Me.ppcAppMenu.Visible = False
        '
        'lblLetzeBelege
        '
        Me.lblLetzeBelege.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLetzeBelege.Location = New System.Drawing.Point(21, 15)
        Me.lblLetzeBelege.Name = "lblLetzeBelege"
        Me.lblLetzeBelege.Size = New System.Drawing.Size(106, 13)
        Me.lblLetzeBelege.TabIndex = 0
        Me.lblLetzeBelege.Text = "Zuletzt bearbeitet:"
        '
        'imgCollection16
        '
        Me.imgCollection16.ImageStream = CType(resources.GetObject("imgCollection16.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'miEinfuegen
        '
        Me.miEinfuegen.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.miEinfuegen.Caption = "Einfügen"
        Me.miEinfuegen.Description = "Fügt Daten ein"
        Me.miEinfuegen.Id = 2
        Me.miEinfuegen.ImageIndex = 8
        Me.miEinfuegen.LargeImageIndex = 3
        Me.miEinfuegen.Name = "miEinfuegen"
        Me.miEinfuegen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miAusschneiden
        '
        Me.miAusschneiden.Caption = "Ausschneiden"
        Me.miAusschneiden.Id = 3
        Me.miAusschneiden.ImageIndex = 2
        Me.miAusschneiden.Name = "miAusschneiden"
        Me.miAusschneiden.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miKopieren
        '
        Me.miKopieren.Caption = "Kopieren"
        Me.miKopieren.Id = 4
        Me.miKopieren.ImageIndex = 1
        Me.miKopieren.Name = "miKopieren"
        '
        'miEnde
        '
        Me.miEnde.Caption = "Programmende"
        Me.miEnde.Id = 5
        Me.miEnde.ImageIndex = 22
        Me.miEnde.LargeImageIndex = 1
        Me.miEnde.Name = "miEnde"
        '
        'miUeberweisungstraeger
        '
        Me.miUeberweisungstraeger.Caption = "Überweisungsträger"
        Me.miUeberweisungstraeger.Id = 10
        Me.miUeberweisungstraeger.ImageIndex = 69
        Me.miUeberweisungstraeger.LargeImageIndex = 43
        Me.miUeberweisungstraeger.Name = "miUeberweisungstraeger"
        Me.miUeberweisungstraeger.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miDirektdruck
        '
        Me.miDirektdruck.Caption = "Direkt drucken"
        Me.miDirektdruck.Description = "Druckt die aktuelle Auswahl auf den voreingestellten Drucker"
        Me.miDirektdruck.Id = 13
        Me.miDirektdruck.ImageIndex = 9
        Me.miDirektdruck.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
        Me.miDirektdruck.LargeImageIndex = 6
        Me.miDirektdruck.Name = "miDirektdruck"
        ToolTipTitleItem1.Text = "Direktdruck"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Druckt auf den aktuell eingestellten Drucker "
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.miDirektdruck.SuperTip = SuperToolTip1
        '
        'miDruckerauswahl
        '
        Me.miDruckerauswahl.Caption = "Mit Druckerauswahl"
        Me.miDruckerauswahl.Description = "Druckt die aktuelle Auswahl mit der Möglichkeit einen Drucker auszuwählen"
        Me.miDruckerauswahl.Id = 14
        Me.miDruckerauswahl.ImageIndex = 9
        Me.miDruckerauswahl.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys))
        Me.miDruckerauswahl.Name = "miDruckerauswahl"
        '
        'miAktivitaeten
        '
        Me.miAktivitaeten.Caption = "Aktivitäten planen"
        Me.miAktivitaeten.Id = 15
        Me.miAktivitaeten.ImageIndex = 28
        Me.miAktivitaeten.LargeImageIndex = 10
        Me.miAktivitaeten.Name = "miAktivitaeten"
        Me.miAktivitaeten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'imAuftragsuebersicht
        '
        Me.imAuftragsuebersicht.Caption = "Auftragsübersicht"
        Me.imAuftragsuebersicht.Id = 20
        Me.imAuftragsuebersicht.ImageIndex = 34
        Me.imAuftragsuebersicht.Name = "imAuftragsuebersicht"
        '
        'miMontageauftragsuebersicht
        '
        Me.miMontageauftragsuebersicht.Id = 269
        Me.miMontageauftragsuebersicht.Name = "miMontageauftragsuebersicht"
        '
        'miOffeneBestellungen
        '
        Me.miOffeneBestellungen.Id = 270
        Me.miOffeneBestellungen.Name = "miOffeneBestellungen"
        '
        'miBeleguebersicht
        '
        Me.miBeleguebersicht.Id = 271
        Me.miBeleguebersicht.Name = "miBeleguebersicht"
        '
        'misWareneingang
        '
        Me.misWareneingang.Id = 272
        Me.misWareneingang.Name = "misWareneingang"
        '
        'miSyncronisieren
        '
        Me.miSyncronisieren.Id = 273
        Me.miSyncronisieren.Name = "miSyncronisieren"
        '
        'miVorlageErstellen
        '
        Me.miVorlageErstellen.Id = 274
        Me.miVorlageErstellen.Name = "miVorlageErstellen"
        '
        'miAppOptionen
        '
        Me.miAppOptionen.Id = 275
        Me.miAppOptionen.Name = "miAppOptionen"
        '
        'miVorlageBearbeiten
        '
        Me.miVorlageBearbeiten.Id = 276
        Me.miVorlageBearbeiten.Name = "miVorlageBearbeiten"
        '
        'miMonteurberichtFaellig
        '
        Me.miMonteurberichtFaellig.Id = 277
        Me.miMonteurberichtFaellig.Name = "miMonteurberichtFaellig"
        '
        'miWartungsrechnungFaellig
        '
        Me.miWartungsrechnungFaellig.Id = 278
        Me.miWartungsrechnungFaellig.Name = "miWartungsrechnungFaellig"
        '
        'misBelegUebersicht
        '
        Me.misBelegUebersicht.Id = 279
        Me.misBelegUebersicht.Name = "misBelegUebersicht"
        '
        'miAuftragsUebersicht
        '
        Me.miAuftragsUebersicht.Id = 280
        Me.miAuftragsUebersicht.Name = "miAuftragsUebersicht"
        '
        'miMontageUebersicht
        '
        Me.miMontageUebersicht.Id = 281
        Me.miMontageUebersicht.Name = "miMontageUebersicht"
        '
        'miVorschau
        '
        Me.miVorschau.Id = 282
        Me.miVorschau.Name = "miVorschau"
        '
        'misVorlagen
        '
        Me.misVorlagen.Id = 283
        Me.misVorlagen.Name = "misVorlagen"
        '
        'miFremdDokument
        '
        Me.miFremdDokument.Id = 284
        Me.miFremdDokument.Name = "miFremdDokument"
        '
        'miOfficeOptionen
        '
        Me.miOfficeOptionen.Id = 285
        Me.miOfficeOptionen.Name = "miOfficeOptionen"
        '
        'miDatanorm
        '
        Me.miDatanorm.Id = 286
        Me.miDatanorm.Name = "miDatanorm"
        '
        'miGaebSchnittstelle
        '
        Me.miGaebSchnittstelle.Id = 287
        Me.miGaebSchnittstelle.Name = "miGaebSchnittstelle"
        '
        'misGaeb
        '
        Me.misGaeb.Id = 288
        Me.misGaeb.Name = "misGaeb"
        '
        'miGaebAusgeben
        '
        Me.miGaebAusgeben.Id = 289
        Me.miGaebAusgeben.Name = "miGaebAusgeben"
        '
        'miLieferantenOnline
        '
        Me.miLieferantenOnline.Id = 290
        Me.miLieferantenOnline.Name = "miLieferantenOnline"
        '
        'misBelege
        '
        Me.misBelege.Id = 291
        Me.misBelege.Name = "misBelege"
        '
        'miAngebot
        '
        Me.miAngebot.Id = 292
        Me.miAngebot.Name = "miAngebot"
        '
        'miAuftrag
        '
        Me.miAuftrag.Id = 293
        Me.miAuftrag.Name = "miAuftrag"
        '
        'miWartungsAuftrag
        '
        Me.miWartungsAuftrag.Id = 294
        Me.miWartungsAuftrag.Name = "miWartungsAuftrag"
        '
        'miReparaturAuftrag
        '
        Me.miReparaturAuftrag.Id = 295
        Me.miReparaturAuftrag.Name = "miReparaturAuftrag"
        '
        'miLieferschein
        '
        Me.miLieferschein.Id = 296
        Me.miLieferschein.Name = "miLieferschein"
        '
        'miAuftragsbestaetigung
        '
        Me.miAuftragsbestaetigung.Id = 297
        Me.miAuftragsbestaetigung.Name = "miAuftragsbestaetigung"
        '
        'miTaglohnrechnung
        '
        Me.miTaglohnrechnung.Id = 298
        Me.miTaglohnrechnung.Name = "miTaglohnrechnung"
        '
        'miRechnung
        '
        Me.miRechnung.Id = 299
        Me.miRechnung.Name = "miRechnung"
        '
        'miAbschlagsRechnung
        '
        Me.miAbschlagsRechnung.Id = 300
        Me.miAbschlagsRechnung.Name = "miAbschlagsRechnung"
        '
        'miSchlussRechnung
        '
        Me.miSchlussRechnung.Id = 301
        Me.miSchlussRechnung.Name = "miSchlussRechnung"
        '
        'miWartungsRechnung
        '
        Me.miWartungsRechnung.Id = 302
        Me.miWartungsRechnung.Name = "miWartungsRechnung"
        '
        'miSammelRechnung
        '
        Me.miSammelRechnung.Id = 303
        Me.miSammelRechnung.Name = "miSammelRechnung"
        '
        'miGutschrift
        '
        Me.miGutschrift.Id = 304
        Me.miGutschrift.Name = "miGutschrift"
        '
        'miBestellung
        '
        Me.miBestellung.Id = 305
        Me.miBestellung.Name = "miBestellung"
        '
        'miBestellSchnell
        '
        Me.miBestellSchnell.Id = 306
        Me.miBestellSchnell.Name = "miBestellSchnell"
        '
        'miWareneingang
        '
        Me.miWareneingang.Id = 307
        Me.miWareneingang.Name = "miWareneingang"
        '
        'stiStatus
        '
        Me.stiStatus.Id = 308
        Me.stiStatus.Name = "stiStatus"
        Me.stiStatus.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarButtonItem67
        '
        Me.BarButtonItem67.Id = 309
        Me.BarButtonItem67.Name = "BarButtonItem67"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Id = 310
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'miProjektMappe
        '
        Me.miProjektMappe.Id = 311
        Me.miProjektMappe.Name = "miProjektMappe"
        '
        'miDesigner
        '
        Me.miDesigner.Caption = "Designer"
        Me.miDesigner.Id = 126
        Me.miDesigner.ImageIndex = 75
        Me.miDesigner.LargeImageIndex = 49
        Me.miDesigner.Name = "miDesigner"
        Me.miDesigner.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        ToolTipTitleItem2.Text = "Designer"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Startet den Editor für die Formulargestaltung."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.miDesigner.SuperTip = SuperToolTip2
        '
        'miFirmenstamm
        '
        Me.miFirmenstamm.Caption = "Firmenstamm"
        Me.miFirmenstamm.Glyph = CType(resources.GetObject("miFirmenstamm.Glyph"), System.Drawing.Image)
        Me.miFirmenstamm.Id = 136
        Me.miFirmenstamm.ImageIndex = 83
        Me.miFirmenstamm.LargeImageIndex = 57
        Me.miFirmenstamm.Name = "miFirmenstamm"
        Me.miFirmenstamm.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miPersonalgruppen
        '
        Me.miPersonalgruppen.Id = 312
        Me.miPersonalgruppen.Name = "miPersonalgruppen"
        '
        'misDrucken
        '
        Me.misDrucken.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.misDrucken.Caption = "Drucken"
        Me.misDrucken.DropDownControl = Me.pmDrucken
        Me.misDrucken.Id = 140
        Me.misDrucken.ImageIndex = 9
        Me.misDrucken.LargeImageIndex = 6
        Me.misDrucken.Name = "misDrucken"
        Me.misDrucken.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        ToolTipTitleItem3.Text = "Drucken"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Startet den Direktdruck auf den voreingestellten Drucker." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Der Pfeil rechts öffnet ein " &
    "Untermenü zur weiteren Auswahl."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.misDrucken.SuperTip = SuperToolTip3
        '
        'pmDrucken
        '
        Me.pmDrucken.ItemLinks.Add(Me.miDirektdruck)
        Me.pmDrucken.ItemLinks.Add(Me.miDruckerauswahl)
        Me.pmDrucken.ItemLinks.Add(Me.miDruckerEinstellung, True)
        Me.pmDrucken.Name = "pmDrucken"
        Me.pmDrucken.Ribbon = Me.rbcMain
        '
        'miAllesAuswaehlen
        '
        Me.miAllesAuswaehlen.Caption = "Alles auswählen"
        Me.miAllesAuswaehlen.Id = 141
        Me.miAllesAuswaehlen.ImageIndex = 86
        Me.miAllesAuswaehlen.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys))
        Me.miAllesAuswaehlen.LargeImageIndex = 60
        Me.miAllesAuswaehlen.Name = "miAllesAuswaehlen"
        '
        'miInhalteKopieren
        '
        Me.miInhalteKopieren.Caption = "Inhalte kopieren"
        Me.miInhalteKopieren.Id = 142
        Me.miInhalteKopieren.ImageIndex = 92
        Me.miInhalteKopieren.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys))
        Me.miInhalteKopieren.LargeImageIndex = 66
        Me.miInhalteKopieren.Name = "miInhalteKopieren"
        '
        'miInhalteEinfuegen
        '
        Me.miInhalteEinfuegen.Caption = "Inhalte einfügen"
        Me.miInhalteEinfuegen.Id = 143
        Me.miInhalteEinfuegen.ImageIndex = 93
        Me.miInhalteEinfuegen.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys))
        Me.miInhalteEinfuegen.LargeImageIndex = 67
        Me.miInhalteEinfuegen.Name = "miInhalteEinfuegen"
        '
        'miEbeneVerbergen
        '
        Me.miEbeneVerbergen.Caption = "Ebene verbergen"
        Me.miEbeneVerbergen.Id = 144
        Me.miEbeneVerbergen.ImageIndex = 84
        Me.miEbeneVerbergen.LargeImageIndex = 61
        Me.miEbeneVerbergen.Name = "miEbeneVerbergen"
        '
        'misGliederung
        '
        Me.misGliederung.Caption = "Gliederung"
        Me.misGliederung.Id = 145
        Me.misGliederung.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.miEbeneVerbergen), New DevExpress.XtraBars.LinkPersistInfo(Me.miEbeneAnzeigen), New DevExpress.XtraBars.LinkPersistInfo(Me.miAllesAnzeigen), New DevExpress.XtraBars.LinkPersistInfo(Me.miAllesVerbergen)})
        Me.misGliederung.Name = "misGliederung"
        '
        'miEbeneAnzeigen
        '
        Me.miEbeneAnzeigen.Caption = "Ebene anzeigen"
        Me.miEbeneAnzeigen.Id = 146
        Me.miEbeneAnzeigen.ImageIndex = 88
        Me.miEbeneAnzeigen.LargeImageIndex = 62
        Me.miEbeneAnzeigen.Name = "miEbeneAnzeigen"
        '
        'miAllesAnzeigen
        '
        Me.miAllesAnzeigen.Caption = "Alles anzeigen"
        Me.miAllesAnzeigen.Id = 147
        Me.miAllesAnzeigen.ImageIndex = 85
        Me.miAllesAnzeigen.LargeImageIndex = 59
        Me.miAllesAnzeigen.Name = "miAllesAnzeigen"
        '
        'miAllesVerbergen
        '
        Me.miAllesVerbergen.Caption = "Alles verbergen"
        Me.miAllesVerbergen.Id = 148
        Me.miAllesVerbergen.ImageIndex = 87
        Me.miAllesVerbergen.LargeImageIndex = 58
        Me.miAllesVerbergen.Name = "miAllesVerbergen"
        '
        'misGeheZum
        '
        Me.misGeheZum.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.misGeheZum.Caption = "Gehe zum ..."
        Me.misGeheZum.Id = 150
        Me.misGeheZum.ImageIndex = 104
        Me.misGeheZum.LargeImageIndex = 78
        Me.misGeheZum.Name = "misGeheZum"
        '
        'miDatanormBildZuweisen
        '
        Me.miDatanormBildZuweisen.Id = 314
        Me.miDatanormBildZuweisen.Name = "miDatanormBildZuweisen"
        '
        'miElektroKatalog
        '
        Me.miElektroKatalog.Id = 315
        Me.miElektroKatalog.Name = "miElektroKatalog"
        '
        'miWiedervorlageErstellen
        '
        Me.miWiedervorlageErstellen.Caption = "Wiedervorlage erstellen"
        Me.miWiedervorlageErstellen.Id = 154
        Me.miWiedervorlageErstellen.ImageIndex = 89
        Me.miWiedervorlageErstellen.LargeImageIndex = 63
        Me.miWiedervorlageErstellen.Name = "miWiedervorlageErstellen"
        '
        'miEinzeldruckAufkleber
        '
        Me.miEinzeldruckAufkleber.Caption = "Einzeldruck Aufkleber"
        Me.miEinzeldruckAufkleber.Id = 158
        Me.miEinzeldruckAufkleber.ImageIndex = 94
        Me.miEinzeldruckAufkleber.LargeImageIndex = 68
        Me.miEinzeldruckAufkleber.Name = "miEinzeldruckAufkleber"
        ToolTipTitleItem4.Text = "Einzeldruck Aufkleber"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Erstellt einen einzelnen Adressaufkleber"
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.miEinzeldruckAufkleber.SuperTip = SuperToolTip4
        '
        'miBelegAuslagernSupport
        '
        Me.miBelegAuslagernSupport.Caption = "Beleg auslagern (Support)"
        Me.miBelegAuslagernSupport.Id = 159
        Me.miBelegAuslagernSupport.ImageIndex = 97
        Me.miBelegAuslagernSupport.LargeImageIndex = 71
        Me.miBelegAuslagernSupport.Name = "miBelegAuslagernSupport"
        ToolTipTitleItem5.Text = "Beleg auslagern (Support)"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Lagert einen Beleg aus um diesen per EMail an den Support zu versenden."
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.miBelegAuslagernSupport.SuperTip = SuperToolTip5
        '
        'miBelegAuslagern
        '
        Me.miBelegAuslagern.Caption = "Beleg auslagern"
        Me.miBelegAuslagern.Id = 160
        Me.miBelegAuslagern.ImageIndex = 96
        Me.miBelegAuslagern.LargeImageIndex = 70
        Me.miBelegAuslagern.Name = "miBelegAuslagern"
        ToolTipTitleItem6.Text = "Beleg auslagern"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Lagert einen Beleg auf Festplatte oder anderen Datenträger aus."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.miBelegAuslagern.SuperTip = SuperToolTip6
        '
        'miBelegEinlagern
        '
        Me.miBelegEinlagern.Caption = "Beleg einlagen"
        Me.miBelegEinlagern.Id = 161
        Me.miBelegEinlagern.ImageIndex = 95
        Me.miBelegEinlagern.LargeImageIndex = 69
        Me.miBelegEinlagern.Name = "miBelegEinlagern"
        ToolTipTitleItem7.Text = "Beleg einlagern"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Lager einen Beleg von Festplatte oder anderem Datenträger ein."
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.miBelegEinlagern.SuperTip = SuperToolTip7
        '
        'miMSWord
        '
        Me.miMSWord.Id = 319
        Me.miMSWord.Name = "miMSWord"
        '
        'BMdiChildList
        '
        Me.BMdiChildList.Caption = "Fenster"
        Me.BMdiChildList.Id = 163
        Me.BMdiChildList.Name = "BMdiChildList"
        '
        'misPaintStyle
        '
        Me.misPaintStyle.Caption = "Skin"
        Me.misPaintStyle.Id = 165
        Me.misPaintStyle.ImageIndex = 26
        Me.misPaintStyle.Name = "misPaintStyle"
        '
        'miBelegverlauf
        '
        Me.miBelegverlauf.Caption = "Belegverlauf"
        Me.miBelegverlauf.Id = 166
        Me.miBelegverlauf.ImageIndex = 105
        Me.miBelegverlauf.LargeImageIndex = 79
        Me.miBelegverlauf.Name = "miBelegverlauf"
        Me.miBelegverlauf.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miKundenstammblatt
        '
        Me.miKundenstammblatt.Caption = "Kundenstammblatt"
        Me.miKundenstammblatt.Id = 167
        Me.miKundenstammblatt.Name = "miKundenstammblatt"
        '
        'miBestelluebersicht
        '
        Me.miBestelluebersicht.Caption = "Bestellübersicht"
        Me.miBestelluebersicht.Id = 168
        Me.miBestelluebersicht.ImageIndex = 35
        Me.miBestelluebersicht.LargeImageIndex = 13
        Me.miBestelluebersicht.Name = "miBestelluebersicht"
        Me.miBestelluebersicht.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miLieferscheinUebersicht
        '
        Me.miLieferscheinUebersicht.Caption = "Lieferscheinübersicht"
        Me.miLieferscheinUebersicht.Id = 169
        Me.miLieferscheinUebersicht.ImageIndex = 36
        Me.miLieferscheinUebersicht.LargeImageIndex = 14
        Me.miLieferscheinUebersicht.Name = "miLieferscheinUebersicht"
        Me.miLieferscheinUebersicht.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miRechnungsUebersicht
        '
        Me.miRechnungsUebersicht.Caption = "Rechnungsübersicht"
        Me.miRechnungsUebersicht.Id = 170
        Me.miRechnungsUebersicht.ImageIndex = 33
        Me.miRechnungsUebersicht.LargeImageIndex = 12
        Me.miRechnungsUebersicht.Name = "miRechnungsUebersicht"
        Me.miRechnungsUebersicht.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miPreisspiegelUebersicht
        '
        Me.miPreisspiegelUebersicht.Caption = "Preisspiegelübersicht"
        Me.miPreisspiegelUebersicht.Id = 171
        Me.miPreisspiegelUebersicht.ImageIndex = 62
        Me.miPreisspiegelUebersicht.LargeImageIndex = 32
        Me.miPreisspiegelUebersicht.Name = "miPreisspiegelUebersicht"
        Me.miPreisspiegelUebersicht.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miFertigmeldung
        '
        Me.miFertigmeldung.Caption = "Fertigmeldung"
        Me.miFertigmeldung.Id = 172
        Me.miFertigmeldung.ImageIndex = 106
        Me.miFertigmeldung.LargeImageIndex = 80
        Me.miFertigmeldung.Name = "miFertigmeldung"
        Me.miFertigmeldung.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miKundendienstplan
        '
        Me.miKundendienstplan.Caption = "Kundendienstplan"
        Me.miKundendienstplan.Id = 173
        Me.miKundendienstplan.Name = "miKundendienstplan"
        '
        'miStandortverwaltung
        '
        Me.miStandortverwaltung.Caption = "Standortverwaltung"
        Me.miStandortverwaltung.Id = 175
        Me.miStandortverwaltung.ImageIndex = 71
        Me.miStandortverwaltung.LargeImageIndex = 45
        Me.miStandortverwaltung.Name = "miStandortverwaltung"
        '
        'miWartungsvertraege
        '
        Me.miWartungsvertraege.Caption = "Wartungsverträge"
        Me.miWartungsvertraege.Id = 176
        Me.miWartungsvertraege.ImageIndex = 107
        Me.miWartungsvertraege.LargeImageIndex = 81
        Me.miWartungsvertraege.Name = "miWartungsvertraege"
        '
        'miBestellSchnellErfassung
        '
        Me.miBestellSchnellErfassung.Caption = "Bestellschnellerfassung"
        Me.miBestellSchnellErfassung.Id = 178
        Me.miBestellSchnellErfassung.ImageIndex = 64
        Me.miBestellSchnellErfassung.LargeImageIndex = 39
        Me.miBestellSchnellErfassung.Name = "miBestellSchnellErfassung"
        '
        'miHilfe
        '
        Me.miHilfe.Caption = "Hilfe"
        Me.miHilfe.Id = 179
        Me.miHilfe.ImageIndex = 25
        Me.miHilfe.Name = "miHilfe"
        '
        'stiDatum
        '
        Me.stiDatum.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.stiDatum.Caption = "dd.mm.yyyy"
        Me.stiDatum.Id = 180
        Me.stiDatum.LeftIndent = 10
        Me.stiDatum.Name = "stiDatum"
        Me.stiDatum.RightIndent = 10
        Me.stiDatum.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'stiUhrzeit
        '
        Me.stiUhrzeit.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.stiUhrzeit.Caption = "00:00:00"
        Me.stiUhrzeit.Id = 181
        Me.stiUhrzeit.LeftIndent = 10
        Me.stiUhrzeit.Name = "stiUhrzeit"
        Me.stiUhrzeit.RightIndent = 10
        Me.stiUhrzeit.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'stiDatenbank
        '
        Me.stiDatenbank.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.stiDatenbank.Caption = "Datenbank"
        Me.stiDatenbank.Id = 182
        Me.stiDatenbank.LeftIndent = 10
        Me.stiDatenbank.Name = "stiDatenbank"
        Me.stiDatenbank.RightIndent = 10
        Me.stiDatenbank.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'stiUser
        '
        Me.stiUser.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.stiUser.Caption = "User"
        Me.stiUser.Id = 183
        Me.stiUser.LeftIndent = 10
        Me.stiUser.Name = "stiUser"
        Me.stiUser.RightIndent = 10
        Me.stiUser.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'miEinfuegeRichtung
        '
        Me.miEinfuegeRichtung.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.miEinfuegeRichtung.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.miEinfuegeRichtung.Id = 186
        Me.miEinfuegeRichtung.ImageIndex = 110
        Me.miEinfuegeRichtung.Name = "miEinfuegeRichtung"
        '
        'bbiCapsLock
        '
        Me.bbiCapsLock.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiCapsLock.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.bbiCapsLock.Caption = "FEST"
        Me.bbiCapsLock.Id = 192
        Me.bbiCapsLock.Name = "bbiCapsLock"
        '
        'bbiNumLock
        '
        Me.bbiNumLock.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiNumLock.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.bbiNumLock.Caption = "NUM"
        Me.bbiNumLock.Id = 193
        Me.bbiNumLock.Name = "bbiNumLock"
        '
        'bbiInsert
        '
        Me.bbiInsert.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiInsert.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.bbiInsert.Caption = "EINF"
        Me.bbiInsert.Id = 194
        Me.bbiInsert.Name = "bbiInsert"
        '
        'miBarMdiChildUeberlappend
        '
        Me.miBarMdiChildUeberlappend.Caption = "Fenster überlappend"
        Me.miBarMdiChildUeberlappend.Id = 202
        Me.miBarMdiChildUeberlappend.ImageIndex = 114
        Me.miBarMdiChildUeberlappend.LargeImageIndex = 88
        Me.miBarMdiChildUeberlappend.Name = "miBarMdiChildUeberlappend"
        Me.miBarMdiChildUeberlappend.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'miBarMdiChildUntereinander
        '
        Me.miBarMdiChildUntereinander.Caption = "Fenster untereinander"
        Me.miBarMdiChildUntereinander.Id = 204
        Me.miBarMdiChildUntereinander.ImageIndex = 111
        Me.miBarMdiChildUntereinander.LargeImageIndex = 85
        Me.miBarMdiChildUntereinander.Name = "miBarMdiChildUntereinander"
        Me.miBarMdiChildUntereinander.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'BarMdiChildList
        '
        Me.BarMdiChildList.Caption = "Fensterliste"
        Me.BarMdiChildList.Id = 205
        Me.BarMdiChildList.ImageIndex = 112
        Me.BarMdiChildList.LargeImageIndex = 86
        Me.BarMdiChildList.Name = "BarMdiChildList"
        '
        'miOptionen
        '
        Me.miOptionen.Caption = "Optionen"
        Me.miOptionen.Id = 210
        Me.miOptionen.ImageIndex = 38
        Me.miOptionen.LargeImageIndex = 17
        Me.miOptionen.Name = "miOptionen"
        '
        'miEldanorm
        '
        Me.miEldanorm.Id = 320
        Me.miEldanorm.Name = "miEldanorm"
        '
        'miElmer
        '
        Me.miElmer.Id = 321
        Me.miElmer.Name = "miElmer"
        '
        'miLowey
        '
        Me.miLowey.Id = 322
        Me.miLowey.Name = "miLowey"
        '
        'miVorgabezeiten
        '
        Me.miVorgabezeiten.Id = 323
        Me.miVorgabezeiten.Name = "miVorgabezeiten"
        '
        'miOenorm
        '
        Me.miOenorm.Id = 324
        Me.miOenorm.Name = "miOenorm"
        '
        'BarButtonItemPLZImport
        '
        Me.BarButtonItemPLZImport.Caption = "PLZ -Dataen Importieren"
        Me.BarButtonItemPLZImport.Id = 228
        Me.BarButtonItemPLZImport.Name = "BarButtonItemPLZImport"
        '
        'misOnlineZugangsdaten
        '
        Me.misOnlineZugangsdaten.Id = 326
        Me.misOnlineZugangsdaten.Name = "misOnlineZugangsdaten"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "BarButtonItem3"
        Me.BarButtonItem3.Id = 231
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "BarButtonItem4"
        Me.BarButtonItem4.Id = 232
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "BarButtonItem5"
        Me.BarButtonItem5.Id = 233
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "BarButtonItem6"
        Me.BarButtonItem6.Id = 234
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "BarButtonItem7"
        Me.BarButtonItem7.Id = 235
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "BarButtonItem8"
        Me.BarButtonItem8.Id = 236
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "BarButtonItem9"
        Me.BarButtonItem9.Id = 237
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'miAdressenstamm
        '
        Me.miAdressenstamm.Caption = "Adressen allgemein"
        Me.miAdressenstamm.Id = 239
        Me.miAdressenstamm.Name = "miAdressenstamm"
        '
        'BarStaticItemLoadPerformance
        '
        Me.BarStaticItemLoadPerformance.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarStaticItemLoadPerformance.Caption = "."
        Me.BarStaticItemLoadPerformance.Id = 242
        Me.BarStaticItemLoadPerformance.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarStaticItemLoadPerformance.ItemAppearance.Normal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BarStaticItemLoadPerformance.ItemAppearance.Normal.Options.UseFont = True
        Me.BarStaticItemLoadPerformance.ItemAppearance.Normal.Options.UseForeColor = True
        Me.BarStaticItemLoadPerformance.Name = "BarStaticItemLoadPerformance"
        Me.BarStaticItemLoadPerformance.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Caption = "BarButtonGroup1"
        Me.BarButtonGroup1.Id = 244
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'miRechnungsAusgangsListe
        '
        Me.miRechnungsAusgangsListe.Caption = "Rechnungsausgangsliste"
        Me.miRechnungsAusgangsListe.Id = 246
        Me.miRechnungsAusgangsListe.Name = "miRechnungsAusgangsListe"
        '
        'miRechnungsEingangsListe
        '
        Me.miRechnungsEingangsListe.Caption = "Rechnungseingangsliste"
        Me.miRechnungsEingangsListe.Id = 247
        Me.miRechnungsEingangsListe.Name = "miRechnungsEingangsListe"
        '
        'miRechnungsAusgangsListeProtokolle
        '
        Me.miRechnungsAusgangsListeProtokolle.Caption = "Rechnungsausgangsliste Protokolle"
        Me.miRechnungsAusgangsListeProtokolle.Id = 248
        Me.miRechnungsAusgangsListeProtokolle.Name = "miRechnungsAusgangsListeProtokolle"
        '
        'miLohnSchnellErfassung
        '
        Me.miLohnSchnellErfassung.Caption = "Stunden-Schnellerfassung"
        Me.miLohnSchnellErfassung.Id = 252
        Me.miLohnSchnellErfassung.Name = "miLohnSchnellErfassung"
        '
        'BarButtonItemFirmanstamm
        '
        Me.BarButtonItemFirmanstamm.Caption = "Firmenstamm"
        Me.BarButtonItemFirmanstamm.Glyph = CType(resources.GetObject("BarButtonItemFirmanstamm.Glyph"), System.Drawing.Image)
        Me.BarButtonItemFirmanstamm.Id = 254
        Me.BarButtonItemFirmanstamm.Name = "BarButtonItemFirmanstamm"
        '
        'BarButtonItemSichten
        '
        Me.BarButtonItemSichten.Caption = "Sichten erstellen und Verwalten"
        Me.BarButtonItemSichten.Id = 255
        Me.BarButtonItemSichten.Name = "BarButtonItemSichten"
        '
        'BarButtonItemDruckerzuordnungen
        '
        Me.BarButtonItemDruckerzuordnungen.Caption = "Druckerzuordnungen"
        Me.BarButtonItemDruckerzuordnungen.Glyph = CType(resources.GetObject("BarButtonItemDruckerzuordnungen.Glyph"), System.Drawing.Image)
        Me.BarButtonItemDruckerzuordnungen.Id = 256
        Me.BarButtonItemDruckerzuordnungen.Name = "BarButtonItemDruckerzuordnungen"
        '
        'BarButtonItemFeldattribute
        '
        Me.BarButtonItemFeldattribute.Caption = "Feldattribute"
        Me.BarButtonItemFeldattribute.Id = 257
        Me.BarButtonItemFeldattribute.Name = "BarButtonItemFeldattribute"
        '
        'BarButtonItemAlleAufkleber
        '
        Me.BarButtonItemAlleAufkleber.Caption = "Alle Aufkleber"
        Me.BarButtonItemAlleAufkleber.Glyph = CType(resources.GetObject("BarButtonItemAlleAufkleber.Glyph"), System.Drawing.Image)
        Me.BarButtonItemAlleAufkleber.Id = 259
        Me.BarButtonItemAlleAufkleber.Name = "BarButtonItemAlleAufkleber"
        '
        'BarButtonItemAufkleber
        '
        Me.BarButtonItemAufkleber.Caption = "Aufkleber"
        Me.BarButtonItemAufkleber.Id = 262
        Me.BarButtonItemAufkleber.Name = "BarButtonItemAufkleber"
        '
        'BarButtonItemIndividuelleAufkleber
        '
        Me.BarButtonItemIndividuelleAufkleber.Caption = "Individuelle Aufkleber"
        Me.BarButtonItemIndividuelleAufkleber.Id = 263
        Me.BarButtonItemIndividuelleAufkleber.Name = "BarButtonItemIndividuelleAufkleber"
        '
        'BarButtonItemListendefinitionen
        '
        Me.BarButtonItemListendefinitionen.Caption = "Listen"
        Me.BarButtonItemListendefinitionen.Id = 264
        Me.BarButtonItemListendefinitionen.Name = "BarButtonItemListendefinitionen"
        '
        'BarButtonItemIndividuelleListen
        '
        Me.BarButtonItemIndividuelleListen.Caption = "Individuelle Listen"
        Me.BarButtonItemIndividuelleListen.Id = 265
        Me.BarButtonItemIndividuelleListen.Name = "BarButtonItemIndividuelleListen"
        '
        'BarButtonItemAlleListen
        '
        Me.BarButtonItemAlleListen.Caption = "Alle Listen"
        Me.BarButtonItemAlleListen.Glyph = CType(resources.GetObject("BarButtonItemAlleListen.Glyph"), System.Drawing.Image)
        Me.BarButtonItemAlleListen.Id = 266
        Me.BarButtonItemAlleListen.Name = "BarButtonItemAlleListen"
        '
        'BarButtonItemVerarbeitungsdatum
        '
        Me.BarButtonItemVerarbeitungsdatum.Caption = "Verarbeitungsdatum"
        Me.BarButtonItemVerarbeitungsdatum.Description = "Verarbeitungsdatum setzen"
        Me.BarButtonItemVerarbeitungsdatum.Glyph = CType(resources.GetObject("BarButtonItemVerarbeitungsdatum.Glyph"), System.Drawing.Image)
        Me.BarButtonItemVerarbeitungsdatum.Id = 267
        Me.BarButtonItemVerarbeitungsdatum.Name = "BarButtonItemVerarbeitungsdatum"
        '
        'BarButtonItemSichGrafik
        '
        Me.BarButtonItemSichGrafik.Caption = "Grafiken aus Sichten erstellen"
        Me.BarButtonItemSichGrafik.Id = 268
        Me.BarButtonItemSichGrafik.Name = "BarButtonItemSichGrafik"
        '
        'BarButtonItemHilfe
        '
        Me.BarButtonItemHilfe.Caption = "Hilfe"
        Me.BarButtonItemHilfe.Glyph = CType(resources.GetObject("BarButtonItemHilfe.Glyph"), System.Drawing.Image)
        Me.BarButtonItemHilfe.Id = 327
        Me.BarButtonItemHilfe.Name = "BarButtonItemHilfe"
        '
        'BarButtonItemVerardat
        '
        Me.BarButtonItemVerardat.Caption = "Verarbeitungsdatum"
        Me.BarButtonItemVerardat.Glyph = CType(resources.GetObject("BarButtonItemVerardat.Glyph"), System.Drawing.Image)
        Me.BarButtonItemVerardat.Id = 328
        Me.BarButtonItemVerardat.Name = "BarButtonItemVerardat"
        '
        'ImgCollection32
        '
        Me.ImgCollection32.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImgCollection32.ImageStream = CType(resources.GetObject("ImgCollection32.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'rbpStart
        '
        Me.rbpStart.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAuswertungen, Me.rpgStartTermin, Me.rpgStammdaten, Me.rpgStartBestellwesenWartung, Me.rpgProtokoll, Me.RibbonPageGroupsonstiges})
        Me.rbpStart.Name = "rbpStart"
        Me.rbpStart.Text = "Start"
        '
        'rpgAuswertungen
        '
        Me.rpgAuswertungen.ItemLinks.Add(Me.BarButtonItemAlleListen)
        Me.rpgAuswertungen.ItemLinks.Add(Me.BarButtonItemAlleAufkleber)
        Me.rpgAuswertungen.Name = "rpgAuswertungen"
        Me.rpgAuswertungen.ShowCaptionButton = False
        Me.rpgAuswertungen.Text = "Auswertungen"
        '
        'rpgStartTermin
        '
        Me.rpgStartTermin.ItemLinks.Add(Me.BarButtonItemListendefinitionen)
        Me.rpgStartTermin.ItemLinks.Add(Me.BarButtonItemIndividuelleListen)
        Me.rpgStartTermin.ItemLinks.Add(Me.BarButtonItemAufkleber, True)
        Me.rpgStartTermin.ItemLinks.Add(Me.BarButtonItemIndividuelleAufkleber)
        Me.rpgStartTermin.Name = "rpgStartTermin"
        Me.rpgStartTermin.ShowCaptionButton = False
        Me.rpgStartTermin.Text = "Listen && Aufkleber"
        '
        'rpgStammdaten
        '
        Me.rpgStammdaten.ItemLinks.Add(Me.BarButtonItemSichten)
        Me.rpgStammdaten.ItemLinks.Add(Me.BarButtonItemFeldattribute)
        Me.rpgStammdaten.ItemLinks.Add(Me.BarButtonItemSichGrafik)
        Me.rpgStammdaten.Name = "rpgStammdaten"
        Me.rpgStammdaten.ShowCaptionButton = False
        Me.rpgStammdaten.Text = " Sichten && Felder"
        '
        'rpgStartBestellwesenWartung
        '
        Me.rpgStartBestellwesenWartung.ItemLinks.Add(Me.BarButtonItemFirmanstamm)
        Me.rpgStartBestellwesenWartung.ItemLinks.Add(Me.BarButtonItemDruckerzuordnungen)
        Me.rpgStartBestellwesenWartung.ItemLinks.Add(Me.BarButtonItemVerarbeitungsdatum)
        Me.rpgStartBestellwesenWartung.Name = "rpgStartBestellwesenWartung"
        Me.rpgStartBestellwesenWartung.ShowCaptionButton = False
        Me.rpgStartBestellwesenWartung.Text = "Extras"
        '
        'rpgProtokoll
        '
        Me.rpgProtokoll.ItemLinks.Add(Me.BarMdiChildList)
        Me.rpgProtokoll.ItemLinks.Add(Me.miBarMdiChildUeberlappend)
        Me.rpgProtokoll.ItemLinks.Add(Me.miBarMdiChildUntereinander)
        Me.rpgProtokoll.ItemLinks.Add(Me.miBarMdiChildNebeneinander)
        Me.rpgProtokoll.Name = "rpgProtokoll"
        Me.rpgProtokoll.ShowCaptionButton = False
        Me.rpgProtokoll.Text = "Ansicht"
        '
        'miBarMdiChildNebeneinander
        '
        Me.miBarMdiChildNebeneinander.Caption = "Fenster nebeneinender"
        Me.miBarMdiChildNebeneinander.Id = 203
        Me.miBarMdiChildNebeneinander.ImageIndex = 113
        Me.miBarMdiChildNebeneinander.LargeImageIndex = 87
        Me.miBarMdiChildNebeneinander.Name = "miBarMdiChildNebeneinander"
        '
        'RibbonPageGroupsonstiges
        '
        Me.RibbonPageGroupsonstiges.ItemLinks.Add(Me.BarButtonItemHilfe)
        Me.RibbonPageGroupsonstiges.Name = "RibbonPageGroupsonstiges"
        Me.RibbonPageGroupsonstiges.Text = "sonstiges"
        '
        'rbpVerwaltung
        '
        Me.rbpVerwaltung.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rbgProjekte, Me.RibbonPageGroup4})
        Me.rbpVerwaltung.Name = "rbpVerwaltung"
        Me.rbpVerwaltung.Text = "Listen & Aufkleber"
        '
        'rbgProjekte
        '
        Me.rbgProjekte.ItemLinks.Add(Me.BarButtonItemListendefinitionen)
        Me.rbgProjekte.ItemLinks.Add(Me.BarButtonItemIndividuelleListen)
        Me.rbgProjekte.Name = "rbgProjekte"
        Me.rbgProjekte.ShowCaptionButton = False
        Me.rbgProjekte.Text = "Listen"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItemAufkleber)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItemIndividuelleAufkleber)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.ShowCaptionButton = False
        Me.RibbonPageGroup4.Text = "Aufkleber"
        '
        'rbpAuswertungen
        '
        Me.rbpAuswertungen.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup5})
        Me.rbpAuswertungen.Name = "rbpAuswertungen"
        Me.rbpAuswertungen.Text = "Auswertungen"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItemAlleAufkleber)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItemAlleListen)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.ShowCaptionButton = False
        Me.RibbonPageGroup5.Text = "Auswertungen"
        '
        'rbpStammdaten
        '
        Me.rbpStammdaten.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rbgStammdaten})
        Me.rbpStammdaten.Name = "rbpStammdaten"
        Me.rbpStammdaten.Text = "Sichten & Felder"
        '
        'rbgStammdaten
        '
        Me.rbgStammdaten.ItemLinks.Add(Me.BarButtonItemSichten)
        Me.rbgStammdaten.ItemLinks.Add(Me.BarButtonItemFeldattribute)
        Me.rbgStammdaten.Name = "rbgStammdaten"
        Me.rbgStammdaten.ShowCaptionButton = False
        '
        'rbpExtras
        '
        Me.rbpExtras.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rbgEntsperren})
        Me.rbpExtras.Name = "rbpExtras"
        Me.rbpExtras.Text = "Extras"
        '
        'rbgEntsperren
        '
        Me.rbgEntsperren.ItemLinks.Add(Me.miFirmenstamm)
        Me.rbgEntsperren.ItemLinks.Add(Me.BarButtonItemDruckerzuordnungen)
        Me.rbgEntsperren.ItemLinks.Add(Me.BarButtonItemVerardat)
        Me.rbgEntsperren.Name = "rbgEntsperren"
        Me.rbgEntsperren.ShowCaptionButton = False
        Me.rbgEntsperren.Text = "Entsperren"
        '
        'rbpAnsicht
        '
        Me.rbpAnsicht.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgMdiCildList})
        Me.rbpAnsicht.Name = "rbpAnsicht"
        Me.rbpAnsicht.Text = "Ansicht"
        '
        'rpgMdiCildList
        '
        Me.rpgMdiCildList.ItemLinks.Add(Me.BarMdiChildList)
        Me.rpgMdiCildList.ItemLinks.Add(Me.miBarMdiChildUeberlappend)
        Me.rpgMdiCildList.ItemLinks.Add(Me.miBarMdiChildUntereinander)
        Me.rpgMdiCildList.ItemLinks.Add(Me.miBarMdiChildNebeneinander)
        Me.rpgMdiCildList.Name = "rpgMdiCildList"
        Me.rpgMdiCildList.ShowCaptionButton = False
        Me.rpgMdiCildList.Text = "Fenster"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.stiStatus)
        Me.RibbonStatusBar.ItemLinks.Add(Me.stiUser)
        Me.RibbonStatusBar.ItemLinks.Add(Me.stiDatenbank, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.miEinfuegeRichtung, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.bbiCapsLock, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.bbiNumLock, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.bbiInsert, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.stiDatum, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.stiUhrzeit, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItemLoadPerformance)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 623)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rbcMain
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1154, 31)
        '
        'pmSchnittstellen
        '
        Me.pmSchnittstellen.Name = "pmSchnittstellen"
        '
        'pmOffice
        '
        Me.pmOffice.Name = "pmOffice"
        '
        'pmUebersichtBelege
        '
        Me.pmUebersichtBelege.Name = "pmUebersichtBelege"
        '
        'pEMailAllgemein
        '
        Me.pEMailAllgemein.ItemLinks.Add(Me.miSyncronisieren)
        Me.pEMailAllgemein.ItemLinks.Add(Me.miAppOptionen)
        Me.pEMailAllgemein.Name = "pEMailAllgemein"
        Me.pEMailAllgemein.Ribbon = Me.rbcMain
        '
        'pmWartung
        '
        Me.pmWartung.ItemLinks.Add(Me.miStandortverwaltung)
        Me.pmWartung.ItemLinks.Add(Me.miWartungsvertraege)
        Me.pmWartung.Name = "pmWartung"
        Me.pmWartung.Ribbon = Me.rbcMain
        '
        'pmBestellung
        '
        Me.pmBestellung.ItemLinks.Add(Me.miBestellung)
        Me.pmBestellung.ItemLinks.Add(Me.miBestellSchnellErfassung)
        Me.pmBestellung.Name = "pmBestellung"
        Me.pmBestellung.Ribbon = Me.rbcMain
        '
        'pmBearbeiten
        '
        Me.pmBearbeiten.ItemLinks.Add(Me.miAusschneiden)
        Me.pmBearbeiten.ItemLinks.Add(Me.miKopieren)
        Me.pmBearbeiten.ItemLinks.Add(Me.miEinfuegen)
        Me.pmBearbeiten.ItemLinks.Add(Me.miAllesAuswaehlen, True)
        Me.pmBearbeiten.ItemLinks.Add(Me.miInhalteKopieren, True)
        Me.pmBearbeiten.ItemLinks.Add(Me.miInhalteEinfuegen)
        Me.pmBearbeiten.ItemLinks.Add(Me.misGliederung, True)
        Me.pmBearbeiten.ItemLinks.Add(Me.miEinzeldruckAufkleber, True)
        Me.pmBearbeiten.ItemLinks.Add(Me.miBelegAuslagernSupport, True)
        Me.pmBearbeiten.ItemLinks.Add(Me.miBelegAuslagern)
        Me.pmBearbeiten.ItemLinks.Add(Me.miBelegEinlagern)
        Me.pmBearbeiten.Name = "pmBearbeiten"
        Me.pmBearbeiten.Ribbon = Me.rbcMain
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'mbtnNeu
        '
        Me.mbtnNeu.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.mbtnNeu.Caption = "Neu"
        Me.mbtnNeu.Description = "Erstellt ein neues Dokument"
        Me.mbtnNeu.Hint = "Erstellt ein neues Dokument"
        Me.mbtnNeu.Id = 113
        Me.mbtnNeu.ImageIndex = 6
        Me.mbtnNeu.LargeImageIndex = 0
        Me.mbtnNeu.Name = "mbtnNeu"
        '
        'pmStammdaten
        '
        Me.pmStammdaten.ItemLinks.Add(Me.miAdressenstamm, True)
        Me.pmStammdaten.ItemLinks.Add(Me.miPersonalgruppen)
        Me.pmStammdaten.ItemLinks.Add(Me.miFirmenstamm, True)
        Me.pmStammdaten.Name = "pmStammdaten"
        Me.pmStammdaten.Ribbon = Me.rbcMain
        '
        'TimerUhrzeit
        '
        Me.TimerUhrzeit.Enabled = True
        Me.TimerUhrzeit.Interval = 10000
        '
        'DockManager2
        '
        Me.DockManager2.Form = Me
        Me.DockManager2.HiddenPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.HeuteBildschirm})
        Me.DockManager2.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'HeuteBildschirm
        '
        Me.HeuteBildschirm.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.HeuteBildschirm.Appearance.Options.UseBackColor = True
        Me.HeuteBildschirm.Controls.Add(Me.DockPanel1Container)
        Me.HeuteBildschirm.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.HeuteBildschirm.ID = New System.Guid("698c1f99-e8c7-4271-a8f2-95edee31e20c")
        Me.HeuteBildschirm.Location = New System.Drawing.Point(0, 148)
        Me.HeuteBildschirm.Name = "HeuteBildschirm"
        Me.HeuteBildschirm.Options.ShowCloseButton = False
        Me.HeuteBildschirm.OriginalSize = New System.Drawing.Size(397, 200)
        Me.HeuteBildschirm.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.HeuteBildschirm.SavedIndex = 0
        Me.HeuteBildschirm.Size = New System.Drawing.Size(397, 483)
        Me.HeuteBildschirm.Text = "Termine und EMails"
        Me.HeuteBildschirm.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        '
        'DockPanel1Container
        '
        Me.DockPanel1Container.Location = New System.Drawing.Point(3, 29)
        Me.DockPanel1Container.Name = "DockPanel1Container"
        Me.DockPanel1Container.Size = New System.Drawing.Size(391, 451)
        Me.DockPanel1Container.TabIndex = 0
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Formelverwaltung"
        Me.BarButtonItem2.Id = 221
        Me.BarButtonItem2.ImageIndex = 117
        Me.BarButtonItem2.LargeImageIndex = 93
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarButtonItem2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'PdfHelpProvider1
        '
        Me.PdfHelpProvider1.DefaultHelpString = ""
        Me.PdfHelpProvider1.HelpNamespaceXml = "dorrinex_listenassistent.xml"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.RibbonPageGroup1.Text = "Menü"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.ShowCaptionButton = False
        Me.RibbonPageGroup2.Text = "Menü"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.ShowCaptionButton = False
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "Firmenstamm"
        Me.BarButtonItem10.Id = 136
        Me.BarButtonItem10.ImageIndex = 83
        Me.BarButtonItem10.LargeImageIndex = 57
        Me.BarButtonItem10.Name = "BarButtonItem10"
        Me.BarButtonItem10.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'Listenassistent
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1154, 654)
        Me.Controls.Add(Me.pccBottom)
        Me.Controls.Add(Me.ppcAppMenu)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rbcMain)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "Listenassistent"
        Me.Ribbon = Me.rbcMain
        Me.PdfHelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "DORRINEX Listenassistent"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.rbcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmAppMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pccBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pccBottom.ResumeLayout(False)
        CType(Me.ppcAppMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppcAppMenu.ResumeLayout(False)
        Me.ppcAppMenu.PerformLayout()
        CType(Me.imgCollection16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmDrucken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCollection32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmSchnittstellen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmUebersichtBelege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pEMailAllgemein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmWartung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmBestellung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmBearbeiten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmStammdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeuteBildschirm.ResumeLayout(False)
        Me.DockPanel1Container.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
