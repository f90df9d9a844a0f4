' Stand-in for the maker's framework: the appointment reminder (Terminerinnerung) and its stored
' settings (ReminderEinstellungen). A plain stand-in: a tray icon for the logged-in user whose
' menu entry "Beenden" raises DorrinexBeenden; the settings come from the file
' Terminerinnerung.ini in the program folder (lines Name=Wert).
Imports System.IO
Imports Dorrinex.StandIn

Namespace Dorrinex.Base.HW.Manager.TerminManager

    Public Class Terminerinnerung
        Implements IDisposable

        Public Event DorrinexBeenden(sender As Object, e As EventArgs)
        Private _tray As NotifyIcon

        Public Function Start(mitAnzeige As Boolean) As Boolean
            Dim menue As New ContextMenuStrip
            menue.Items.Add("Beenden", Nothing, Sub() RaiseEvent DorrinexBeenden(Me, EventArgs.Empty))
            _tray = New NotifyIcon With {.Icon = SystemIcons.Information, .ContextMenuStrip = menue, .Visible = True,
                .Text = "Terminerinnerung " & Dorrinex.Framework.Base.ApplicationFactory.Application.Appobj.User}
            Return True
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If _tray IsNot Nothing Then
                _tray.Visible = False
                _tray.Dispose()
                _tray = Nothing
            End If
        End Sub
    End Class

End Namespace

Namespace Dorrinex.Base.HW.Manager.BasisManager

    Public Class ReminderEinstellungen
        Public Property LoginName As String = ""
        Public Property LoginPwd As String = ""
        Public Property Server As String = ""
        Public Property Database As String = ""
        Public Property Supportmodus As Boolean

        ''' <summary>Reads Terminerinnerung.ini from the program folder; False when there is none.</summary>
        Public Function Lesen() As Boolean
            Dim datei = Path.Combine(ProgrammOrdner(), "Terminerinnerung.ini")
            If Not File.Exists(datei) Then Return False
            Dim werte = File.ReadAllLines(datei).Where(Function(z) z.Contains("=")).ToDictionary(
                Function(z) z.Substring(0, z.IndexOf("="c)).Trim(), Function(z) z.Substring(z.IndexOf("="c) + 1).Trim(), StringComparer.OrdinalIgnoreCase)
            Dim wert = Function(name As String) If(werte.ContainsKey(name), werte(name), "")
            LoginName = wert("LoginName")
            LoginPwd = wert("LoginPwd")
            Server = wert("Server")
            Database = wert("Database")
            Supportmodus = wert("Supportmodus") = "1"
            Return True
        End Function
    End Class

End Namespace
