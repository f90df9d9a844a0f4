' Stand-in for the maker's framework: the general functions (Functions, Konstanten, Convert,
' AllgemeineFunktionden). Written from the callers.
Imports System.Globalization
Imports Dorrinex.StandIn
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Konstanten
Imports Dorrinex.Base.Com.Manager.Rechteverwaltungsmanager

Namespace Dorrinex.Base.HW.Allgemein.Funktionen

    Public Module Konstanten
        Public Enum RightNames
            E00000000
            Listenassistent
            Artikelstamm
            Personalstamm
            Belegverwaltung
            Mareonverwaltung
        End Enum
    End Module

    Public Module Convert
        ''' <summary>TT.MM.JJJJ to JJJJMMTT: the parts between the dots in reverse order, so an empty date gives an empty one.</summary>
        Public Function DreheDatumTMJnachJMT(datumTMJ As String) As String
            Dim teile = datumTMJ.Split("."c)
            Array.Reverse(teile)
            Return String.Join("", teile)
        End Function
    End Module

    Public Module Functions
        ''' <summary>The user manager the program hands in.</summary>
        Public BenutzermanagerObj As Object
        ''' <summary>The rights manager the program hands in.</summary>
        Public RechtemanagerObj As Object

        ''' <summary>Joins a folder and a rest that starts with "\"; with the folder alone, ends it with "\".</summary>
        Public Function MakePath(ordner As String, Optional rest As String = "\") As String
            Return ordner.TrimEnd("\"c, "/"c) & rest
        End Function

        Public Sub SaveSettingRegistry(anwendung As String, abschnitt As String, schluessel As String, wert As String,
                                       Optional zusatz As String = "", Optional mitBenutzer As Boolean = False)
            SaveSetting(anwendung, abschnitt, schluessel, wert)
        End Sub

        ''' <summary>True only when the short date format gives TT.MM.JJJJ.</summary>
        Public Function CheckSystemDateFormat() As Boolean
            Return New Date(2001, 2, 3).ToString("d", CultureInfo.CurrentCulture) = "03.02.2001"
        End Function

        Public Function IstUserInAdmingruppe(user As String) As Boolean
            Dim b = BenutzerDaten(user)
            Return b IsNot Nothing AndAlso CBool(b.@Admingruppe)
        End Function

        Public Function RightPrint(recht As RightNames, Optional mitMeldung As Boolean = False) As Boolean
            Return RechtemanagerObj IsNot Nothing AndAlso CType(RechtemanagerObj, RechteVerwaltung).HatRecht(recht)
        End Function

        Public Function RightView(recht As RightNames) As Boolean
            Return RechtemanagerObj IsNot Nothing AndAlso CType(RechtemanagerObj, RechteVerwaltung).HatRecht(recht)
        End Function

        ''' <summary>Creates the class name.klasse found in the program's assemblies; False when there is none.</summary>
        Public Function CreateObjectNET(name As String, klasse As String, ByRef objekt As Object, Optional mitMeldung As Boolean = False) As Boolean
            For Each a In AppDomain.CurrentDomain.GetAssemblies()
                Dim t = a.GetType(name & "." & klasse)
                If t IsNot Nothing Then
                    objekt = Activator.CreateInstance(t)
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>Keeps the form's bounds and state as VB settings under the key.</summary>
        Public Sub ADSaveWindowState(anwendung As String, schluessel As String, fenster As Form)
            SaveSetting(anwendung, schluessel, "WindowState", CInt(fenster.WindowState).ToString())
            SaveSetting(anwendung, schluessel, "Left", fenster.RestoreBounds.Left.ToString())
            SaveSetting(anwendung, schluessel, "Top", fenster.RestoreBounds.Top.ToString())
            SaveSetting(anwendung, schluessel, "Width", fenster.RestoreBounds.Width.ToString())
            SaveSetting(anwendung, schluessel, "Height", fenster.RestoreBounds.Height.ToString())
        End Sub
    End Module

    Public Class AllgemeineFunktionden
        ''' <summary>Plain stand-in: there are no List and Label work files to delete here.</summary>
        Public Shared Sub DeleteAlleLL(exedir As String, user As String)
        End Sub
    End Class

End Namespace
