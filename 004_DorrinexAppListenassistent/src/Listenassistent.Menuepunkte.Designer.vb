Partial Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents miProjektMappe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miDesigner As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgStammdaten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgStartTermin As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents miFirmenstamm As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miPersonalgruppen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmStammdaten As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rbpExtras As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents misSchnistellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents misDrucken As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmDrucken As DevExpress.XtraBars.PopupMenu

#Region "Outlook Bar"

    Private WithEvents miWareneingang As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miReparaturAuftrag As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miLieferschein As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miAuftragsbestaetigung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miTaglohnrechnung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miRechnung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miAbschlagsRechnung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miSchlussRechnung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miWartungsRechnung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miSammelRechnung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miGutschrift As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miBestellung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miBestellSchnell As DevExpress.XtraBars.BarButtonItem
    Private WithEvents mbtnNeu As DevExpress.XtraBars.BarButtonItem

#End Region

    Private WithEvents miAllesAuswaehlen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miInhalteKopieren As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miInhalteEinfuegen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents misGliederung As DevExpress.XtraBars.BarSubItem
    Private WithEvents miEbeneVerbergen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miEbeneAnzeigen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miAllesAnzeigen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miAllesVerbergen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents misGeheZum As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miDatanormBildZuweisen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miElektroKatalog As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miVerarbeitungsdatum As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miWiedervorlageErstellen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents misOfficeAnbindung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miTeilbelegeAusEinLagern As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miIndexAufbau As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miEinzeldruckAufkleber As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miBelegEinlagern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miBelegAuslagernSupport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miBelegAuslagern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miMSWord As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BMdiChildList As DevExpress.XtraBars.BarMdiChildrenListItem
    Friend WithEvents lblLetzeBelege As DevExpress.XtraEditors.LabelControl
    Friend WithEvents misPaintStyle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents miBelegverlauf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miKundenstammblatt As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miBestelluebersicht As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miRechnungsUebersicht As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miLieferscheinUebersicht As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miPreisspiegelUebersicht As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miFertigmeldung As DevExpress.XtraBars.BarButtonItem
End Class
