Imports System.Security.Cryptography
Imports Microsoft.Win32

''' <summary>
''' The saved login and monitor settings. SaveSettings writes them to the same VB settings that
''' Main reads ("ADHandwerk 2000", section "NotfallAuftrag"), so the next start finds them; the
''' password protected for the user (DPAPI), as Entschluesselt reads it.
''' </summary>
Public Module OtherMethods

    Private Const cSection As String = "NotfallAuftrag"
    Private Const cRunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private Const cRunName As String = "Dorrinex-Mobile Auftragsüberwachung"

    Public _server As String = ""
    Public _datenbank As String = ""
    Public _benutzer As String = ""
    Public _passwort As String = ""
    Public _winStart As Boolean
    ''' <summary>Seconds between two checks, as PopupForm edits them.</summary>
    Public _intervall As Integer = CInt(GetSetting(cAppNameHandwerk, cSection, "Intervall", "10"))

    ''' <summary>
    ''' Writes the settings, and puts the program into the user's Windows start-up entry or takes
    ''' it out, as _winStart says.
    ''' </summary>
    Public Sub SaveSettings()
        SaveSetting(cAppNameHandwerk, cSection, " Server", _server)
        SaveSetting(cAppNameHandwerk, cSection, "Datenbank", _datenbank)
        SaveSetting(cAppNameHandwerk, cSection, "Benutzer", _benutzer)
        SaveSetting(cAppNameHandwerk, cSection, "Passwort",
                    System.Convert.ToBase64String(ProtectedData.Protect(Text.Encoding.UTF8.GetBytes(_passwort), Nothing, DataProtectionScope.CurrentUser)))
        SaveSetting(cAppNameHandwerk, cSection, "WindowsStart", If(_winStart, "1", "0"))
        SaveSetting(cAppNameHandwerk, cSection, "Intervall", _intervall.ToString())
        Using run As RegistryKey = Registry.CurrentUser.CreateSubKey(cRunKey)
            If _winStart Then
                run.SetValue(cRunName, """" & Application.ExecutablePath & """")
            Else
                run.DeleteValue(cRunName, False)
            End If
        End Using
    End Sub

    ''' <summary>The saved password in plain text; a value saved before it was protected is taken as it is.</summary>
    Public Function Entschluesselt(gespeichert As String) As String
        Try
            Return Text.Encoding.UTF8.GetString(ProtectedData.Unprotect(System.Convert.FromBase64String(gespeichert), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is CryptographicException
            Return gespeichert
        End Try
    End Function

End Module
