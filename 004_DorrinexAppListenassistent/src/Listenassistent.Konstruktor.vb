Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports Dorrinex.Base.Com.Allgemein.ApplicationObjects
Imports Dorrinex.Base.COM.Allgemein.AllgemeineForms

Partial Public Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' This starts False, so the standard menu is restored only once something sets it to True.
    ''' </summary>
    Private _StandardMenuWiederHerstellen As Boolean = False    'True wenn Standardmenü nach welchem Ereignis auch immer wieder hergestellt werden soll
    Private _ALLSkin As String = "Dorrinex"

    ''' <summary>
    ''' Unlike most items here, these two are Private, so only this class can reach them.
    ''' </summary>
    Private WithEvents miStandortverwaltung As DevExpress.XtraBars.BarButtonItem
    Private WithEvents miWartungsvertraege As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' The order matters. InitializeComponent creates the designer controls, and the next three
    ''' calls fill, style and populate them, so it must run first.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        LoadIconsAusRecource()  'Elemente mit den zugehörigen Icons aus der Ressource füllen
        ' The same skin name is also held in _ALLSkin. Keep both naming the same skin.
        defaultLookAndFeel1.LookAndFeel.SetSkinStyle("Dorrinex")       'die Farben für die DevExpress-Controls laden
        SetzeMenueEintraege()   'in der Konfigurationsdatei gespeicherte Menüeinträge in die Schnellstartleiste laden
    End Sub

#Region "Elemente für den Desktop-Alert in der rechten unteren Bildschirmecke"

#End Region

    ''' <summary>
    ''' The bottom popup and its Optionen and Beenden buttons are Private, so code elsewhere in the
    ''' assembly cannot reach them.
    ''' </summary>
    Private WithEvents pccBottom As DevExpress.XtraBars.PopupControlContainer
    Private WithEvents SimpleButtonOptionen As DevExpress.XtraEditors.SimpleButton
    Private WithEvents SimpleButtonBeenden As DevExpress.XtraEditors.SimpleButton
End Class
