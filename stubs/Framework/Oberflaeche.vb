' Stand-in for the maker's framework: the module workspace (MainWorkspace with a plain view per
' module link), the help provider, drag and drop, the icon containers and the information
' container. Written from the callers.
Imports System.ComponentModel
Imports System.IO
Imports Dorrinex.StandIn
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen

Namespace Dorrinex.Framework.Windows.MFCUIBase

    ''' <summary>Opens a plain view for each module link "dorrinex-net://App/Dorrinex/Handwerk/Modul?Parameter#Funktion".</summary>
    Public Class MainWorkspace
        Inherits UserControl

        Private Const cPrefix As String = "dorrinex-net://App/Dorrinex/Handwerk/"

        ''' <summary>The view last opened, with or without the focus (Mono empties the focus's ActiveControl while the window is inactive).</summary>
        Public Shadows Property ActiveControl As Control

        Public Sub NavigateTo(link As String)
            Dim frage = link.IndexOf("?"c)
            Dim raute = link.IndexOf("#"c)
            If Not link.StartsWith(cPrefix) OrElse frage < 0 OrElse raute < frage Then Throw New ArgumentException("Unbekannter Link: " & link)
            Dim ansicht As New Modulansicht(link, link.Substring(cPrefix.Length, frage - cPrefix.Length), link.Substring(frage + 1, raute - frage - 1))
            Controls.Add(ansicht)
            ActiveControl = ansicht
        End Sub

        ''' <summary>The plain views have nothing to save: they always let the window close.</summary>
        Public Function OnBeforeClose(mitFrage As Boolean) As Boolean
            Return True
        End Function

        Public Sub RemoveControl(link As String)
            For Each ansicht In Controls.OfType(Of Modulansicht)().Where(Function(a) a.Link = link).ToList()
                Controls.Remove(ansicht)
                ansicht.Dispose()
            Next
        End Sub
    End Class

    ''' <summary>The plain view of a module: shows module, parameter and what the window hands it.</summary>
    Public Class Modulansicht
        Inherits UserControl

        Public ReadOnly Property Link As String
        Private ReadOnly _modul As String
        Private ReadOnly _anzeige As New Label With {.Name = "Anzeige", .Dock = DockStyle.Fill}

        Public Sub New(link As String, modul As String, parameter As String)
            _Link = link
            _modul = modul
            Dock = DockStyle.Fill
            Controls.Add(_anzeige)
            InitFunction(parameter)
        End Sub

        Public Sub InitFunction(parameter As Object)
            _anzeige.Text = "Modul: " & _modul & vbCrLf & "Parameter: " & CStr(parameter)
        End Sub

        Private Sub Melde(zeile As String)
            _anzeige.Text &= vbCrLf & zeile
        End Sub

        Public Sub DorrinexActivated()
            Melde("aktiviert")
        End Sub

        Public Sub DorrinexDeactivate()
            Melde("deaktiviert")
        End Sub

        Public Sub RegistrierungSammelkorb()
            Melde("im Sammelkorb registriert")
        End Sub

        Public Sub PruefeTagHandler(e As KeyEventArgs)
            Melde("Taste: " & e.KeyCode.ToString())
        End Sub
    End Class

    ''' <summary>Shows the help file that HelpNamespaceXml names, from the program folder.</summary>
    Public Class PDFHelpProvider
        Inherits Component

        Public Property DefaultHelpString As String = ""
        Public Property HelpNamespaceXml As String = ""

        ''' <summary>
        ''' With True, F1 on the control (on a form: also on its controls) shows the help. Mono
        ''' raises no HelpRequested for F1, so the key is taken from KeyDown.
        ''' </summary>
        Public Sub SetShowHelp(control As Control, anzeigen As Boolean)
            RemoveHandler control.KeyDown, AddressOf Taste
            If anzeigen Then AddHandler control.KeyDown, AddressOf Taste
            If anzeigen AndAlso TypeOf control Is Form Then CType(control, Form).KeyPreview = True
        End Sub

        Private Sub Taste(sender As Object, e As KeyEventArgs)
            If e.KeyCode <> Keys.F1 Then Return
            e.Handled = True
            ShowHelpManually(CType(sender, Control).FindForm())
        End Sub

        Public Sub ShowHelpManually(fenster As Form)
            Dim datei = Path.Combine(ProgrammOrdner(), HelpNamespaceXml)
            If Not File.Exists(datei) Then
                FehlerAuswertung("", Nothing, ADErrorType.Benutzerinformation, "Die Hilfedatei " & HelpNamespaceXml & " wurde nicht gefunden.")
                Return
            End If
            StandInFenster.Zeige("Hilfe - " & HelpNamespaceXml, File.ReadAllText(datei))
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.Com.Allgemein.DragDropVerwaltung

    Public Class DragDropObject
        ''' <summary>Plain stand-in: the plain views take no dragged data.</summary>
        Public Shared Sub CreateDragDropEntries(fenster As Form)
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.Com.Allgemein.AuskunftContainer

    Public Class ContainerAuskunft
    End Class

End Namespace

Namespace Dorrinex.App.Grafik.IconContainer16

    Public Class Icons
        ''' <summary>Missing art: a blank 16 x 16 placeholder for every name.</summary>
        Public Function GetImage(name As String) As Image
            Return New Bitmap(16, 16)
        End Function
    End Class

End Namespace

Namespace Dorrinex.App.Grafik.IconContainer32

    Public Class Icons
        ''' <summary>Missing art: a blank 32 x 32 placeholder for every name.</summary>
        Public Function GetImage(name As String) As Image
            Return New Bitmap(32, 32)
        End Function
    End Class

End Namespace
