Imports Microsoft.Win32

''' <summary>
''' The saved login and monitor settings. SaveSettings writes them to the same VB settings that
''' Main reads ("ADHandwerk 2000", section "NotfallAuftrag"), so the next start finds them.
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
        SaveSetting(cAppNameHandwerk, cSection, "Passwort", _passwort)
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

End Module
