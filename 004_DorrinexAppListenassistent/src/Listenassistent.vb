Option Strict On
Imports Microsoft.VisualBasic.CompilerServices
Imports System.ComponentModel
Imports System.Drawing
Imports Dorrinex.Base.Com.Manager
Imports Dorrinex.Base.Com.Allgemein.AuskunftContainer.RC
Imports Dorrinex.Base.Com.Allgemein.StatusObjekte
Imports AdTermin
Imports Dorrinex.Base.Com.Allgemein
Imports Dorrinex.Base.Com.Allgemein.ApplicationObjects
Imports Dorrinex.Framework.Base
Imports Dorrinex.Base.Com.Allgemein.ApplicationObjects.OptionsWerte
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports Dorrinex.Framework.Windows.MFCUIBase
Imports Dorrinex.Base.COM.Allgemein.ADForms.UserControls
Imports DevExpress.Skins
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraSpellChecker
Imports System.Data.SqlClient
Imports System.Security

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.

    Friend WithEvents miKundendienstplan As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Friend makes each of these fields reachable from any code in the same assembly. WithEvents
    ''' means any method with a Handles clause naming a field is attached when a value is assigned
    ''' to it, and detached from the old value when the field is replaced.
    ''' </summary>
    Friend WithEvents rpgStartBestellwesenWartung As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' A DevExpress PopupMenu is not shown on its own. It appears only when it is set as the
    ''' dropdown of a bar item or when ShowPopup is called on it.
    ''' </summary>
    Friend WithEvents pmWartung As DevExpress.XtraBars.PopupMenu
    Friend WithEvents miBestellSchnellErfassung As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' pmBestellung is a separate PopupMenu from pmWartung. Items linked into one do not appear in
    ''' the other unless they are linked there too.
    ''' </summary>
    Friend WithEvents pmBestellung As DevExpress.XtraBars.PopupMenu
    Friend WithEvents miHilfe As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A BarStaticItem shows only its Caption text and takes no input. Any date text here must be
    ''' written into Caption by code.
    ''' </summary>
    Friend WithEvents stiDatum As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' A Windows Forms Timer raises no Tick until Enabled is True or Start is called. Its Interval
    ''' is in milliseconds, so any clock text updated from it can lag by up to one interval.
    ''' </summary>
    Friend WithEvents stiUhrzeit As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can set status bar
    ''' captions without marshalling.
    ''' </summary>
    Friend WithEvents TimerUhrzeit As System.Windows.Forms.Timer
    ''' <summary>
    ''' Like the date and time items, these two static items show whatever Caption code assigns.
    ''' They do not look up the database or user themselves.
    ''' </summary>
    Friend WithEvents stiDatenbank As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stiUser As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' These are plain BarButtonItems, so they do not follow the keyboard state by themselves. Any
    ''' caption or pressed look on them for Caps Lock, Num Lock or Insert must be set by code.
    ''' </summary>
    Friend WithEvents miEinfuegeRichtung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCapsLock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNumLock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInsert As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' This is a second DockManager beside DockManager1. Any code that finds a dock panel must use
    ''' the manager that owns that panel.
    ''' </summary>
    Friend WithEvents DockManager2 As DevExpress.XtraBars.Docking.DockManager
    ''' <summary>
    ''' A DockPanel hosts its controls through its ControlContainer. Child controls belong in
    ''' DockPanel1Container, not directly in HeuteBildschirm.
    ''' </summary>
    Friend WithEvents HeuteBildschirm As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents rbpAnsicht As DevExpress.XtraBars.Ribbon.RibbonPage
    ''' <summary>
    ''' rpgMdiCildList is used under this name as it stands. Renaming it means changing every
    ''' reference, because WithEvents fields are bound by name in Handles clauses.
    ''' </summary>
    Friend WithEvents rpgMdiCildList As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents miBarMdiChildUeberlappend As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miBarMdiChildUntereinander As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A BarMdiChildrenListItem builds its entries from the MDI child forms of the form that owns
    ''' the bar manager. It stays empty unless this form is an MDI container with open child forms.
    ''' </summary>
    Friend WithEvents BarMdiChildList As DevExpress.XtraBars.BarMdiChildrenListItem
    Friend WithEvents rbgEntsperren As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents miOptionen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rbpStammdaten As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rbgStammdaten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents miEldanorm As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miElmer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miLowey As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miVorgabezeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miOenorm As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Bar items and ribbon items refer to images in an ImageCollection by index. Inserting or
    ''' removing an image shifts the picture of every item whose ImageIndex points past that
    ''' position.
    ''' </summary>
    Friend WithEvents imgCollection16 As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' Visual Basic identifiers ignore case, so imgCollection16 and ImgCollection32 stay distinct
    ''' only because their numbers differ.
    ''' </summary>
    Friend WithEvents ImgCollection32 As DevExpress.Utils.ImageCollection
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miSystemInformationen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PdfHelpProvider1 As Dorrinex.Framework.Windows.MFCUIBase.PDFHelpProvider
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemPLZImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents misOnlineZugangsdaten As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A RibbonMiniToolbar adds no visible UI on its own. It appears only when it is shown at a
    ''' position or bound to a control.
    ''' </summary>
    Friend WithEvents RibbonMiniToolbar1 As DevExpress.XtraBars.Ribbon.RibbonMiniToolbar
    Friend WithEvents RibbonMiniToolbar2 As DevExpress.XtraBars.Ribbon.RibbonMiniToolbar
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgProtokoll As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents miAdressenstamm As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The caption of this static item is its only output. Whatever performance text it shows must
    ''' be assigned to Caption.
    ''' </summary>
    Friend WithEvents BarStaticItemLoadPerformance As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents RibbonMiniToolbar3 As DevExpress.XtraBars.Ribbon.RibbonMiniToolbar
    ''' <summary>
    ''' BarButtonGroup and BarButtonItem resolve through the DevExpress.XtraBars import. They are
    ''' the same types as the fully qualified declarations above.
    ''' </summary>
    Friend WithEvents BarButtonGroup1 As BarButtonGroup
    ''' <summary>
    ''' Each invoice-list command is a separate item. A click reaches a handler only if that
    ''' handler's Handles clause names this exact field.
    ''' </summary>
    Friend WithEvents miRechnungsAusgangsListe As BarButtonItem
    Friend WithEvents miRechnungsEingangsListe As BarButtonItem
    Friend WithEvents miRechnungsAusgangsListeProtokolle As BarButtonItem
    Friend WithEvents miLohnSchnellErfassung As BarButtonItem
    Friend WithEvents BarButtonItem10 As BarButtonItem
    Friend WithEvents BarButtonItemFirmanstamm As BarButtonItem
    Friend WithEvents BarButtonItemSichten As BarButtonItem
    Friend WithEvents BarButtonItemDruckerzuordnungen As BarButtonItem
    Friend WithEvents BarButtonItemFeldattribute As BarButtonItem
    Friend WithEvents BarButtonItemAlleAufkleber As BarButtonItem
    Friend WithEvents BarButtonItemAufkleber As BarButtonItem
    Friend WithEvents BarButtonItemIndividuelleAufkleber As BarButtonItem
    Friend WithEvents BarButtonItemListendefinitionen As BarButtonItem
    Friend WithEvents BarButtonItemIndividuelleListen As BarButtonItem
    ''' <summary>
    ''' A RibbonPageGroup shows only the item links added to its ItemLinks. A BarButtonItem that is
    ''' not linked into any group or menu never shows.
    ''' </summary>
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemAlleListen As BarButtonItem
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' BarButtonItemVerarbeitungsdatum and BarButtonItemVerardat are two separate items. A handler
    ''' for one does not fire for the other.
    ''' </summary>
    Friend WithEvents BarButtonItemVerarbeitungsdatum As BarButtonItem
    Friend WithEvents BarButtonItemSichGrafik As BarButtonItem
    Friend WithEvents miBarMdiChildNebeneinander As BarButtonItem
    Friend WithEvents BarButtonItemHilfe As BarButtonItem
    ''' <summary>
    ''' Group names are matched without regard to case in Visual Basic, so RibbonPageGroupsonstiges
    ''' could not live beside a field that differs from it only in capitals.
    ''' </summary>
    Friend WithEvents RibbonPageGroupsonstiges As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemVerardat As BarButtonItem

    ''' <summary>
    ''' Const strings are copied into every assembly that uses them when that assembly is compiled.
    ''' A changed caption reaches other assemblies only after they are rebuilt.
    ''' </summary>
    Public Const BelegEinspielenCaption As String = "Beleg einspielen"
    Public Const BelegEinspielenRefCaption As String = "Beleg einspielen mit EMail-Referenz"
    Public Const TeilbelegEinspielenCaption As String = "Teilbeleg einspielen"
    Public Const BestellungEinspielenCaption As String = "Bestellung einspielen"
    ''' <summary>
    ''' Code that compares a text against these captions should use the constant rather than a
    ''' literal copy. Otherwise a caption changed here stops matching there.
    ''' </summary>
    Public Const DatanormCaption As String = "Datanorm einspielen"
    Public Const EldanormCaption As String = "Eldanorm einspielen"
    Public Const GaebCaption As String = "Gaeb einspielen"
    Public Const GaebRefCaption As String = "Gaeb mit EMail-Referenz"
    ''' <summary>
    ''' Both Dokumentenverwaltung captions begin with the same words. Any comparison by prefix would
    ''' match either one, so an exact comparison is needed to tell them apart.
    ''' </summary>
    Public Const DorrinexDokumentenverwaltungCaption As String = "DORRINEX Dokumentenverwaltung"
    Public Const DorrinexDokumentenverwaltungEmailCaption As String = "Email in DORRINEX Dokumentenverwaltung"
    ''' <summary>
    ''' The three GAEB kopieren captions differ only in their middle word. Each is a separate
    ''' constant, so changing one leaves the other two unchanged.
    ''' </summary>
    Public Const GaebPreisanfrageEinspielenCaption As String = "GAEB Preisanfrage kopieren"
    Public Const GaebPreisangebotEinspielenCaption As String = "GAEB Preisangebot kopieren"
    Public Const GaebBestellungEinspielenCaption As String = "GAEB Bestellung kopieren"
    Public Const StandorteEinspielenCaption As String = "Standorte einspielen"

#Region "Init"
    ''' <summary>
    ''' These fields are Private, so only code in this class can reach them. Their 16 and 32
    ''' suffixes pair them by name with imgCollection16 and ImgCollection32.
    ''' </summary>
    Private _IconContainer16 As Dorrinex.App.Grafik.IconContainer16.Icons
    Private _IconContainer32 As Dorrinex.App.Grafik.IconContainer32.Icons

#End Region

#Region "Terminverwaltung"
    ''' <summary>
    ''' Dim at class level is Private. Both references stay Nothing until assigned, so code must
    ''' check them before use.
    ''' </summary>
    Dim adTerMan As ADTerminMan
    Dim adKalender As Kalender
#End Region

#Region "Bookmarks"

#End Region


#Region "Public Methodes"


#End Region


#Region "CurrentBeleg"


#End Region

#Region "Entsperren"

#End Region
#Region "Skins"
#End Region

#Region "Drucken"
    ''' <summary>
    ''' Declared As Object, so with Option Strict On no member can be called on it late-bound. Code
    ''' must cast it to its concrete type first. It stays Nothing until something assigns it.
    ''' </summary>
    Dim ThePrintmanager As Object
#End Region

#Region "Ribbon"

#End Region

#Region "Docking"

#End Region

#Region "Datei Menü Aktionen"

#End Region

#Region "Bearbeiten Menü Aktionen"
#End Region

#Region "Ansicht Menü Aktionen"
#End Region

#Region "Einfügen Menü Aktionen"
#End Region

#Region "Format Menü Aktionen"
#End Region

#Region "Tabelle Menü Aktionen"
#End Region

#Region "Fenster Menü Aktionen"
#End Region

#Region "Hilfe Menü Aktionen"
#End Region

#Region "Neue Belege"
#End Region

#Region "CustomizeForm"

#End Region

End Class
