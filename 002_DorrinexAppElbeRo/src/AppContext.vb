''' <summary>
''' The tray program: an icon with the menu Einstellungen (PopupForm, filled from and saved to
''' OtherMethods) and Beenden.
''' </summary>
Public Class AppContext
    Inherits ApplicationContext

    Private ReadOnly _trayIcon As NotifyIcon

    Public Sub New()
        Dim menue As New ContextMenuStrip
        menue.Items.Add("Einstellungen", Nothing, AddressOf Einstellungen_Click)
        menue.Items.Add("Beenden", Nothing, AddressOf Beenden_Click)
        _trayIcon = New NotifyIcon With {.Icon = My.Resources.TrayIcon, .Text = "Dorrinex-Mobile Auftragsüberwachung",
                                         .ContextMenuStrip = menue, .Visible = True}
    End Sub

    ''' <summary>Speichern copies the edited values back and saves them; Abbrechen leaves them.</summary>
    Private Sub Einstellungen_Click(sender As Object, e As EventArgs)
        Using frm As New PopupForm With {.server = _server, .datenBank = _datenbank, .benutzer = _benutzer,
                                         .passwort = _passwort, .winStart = _winStart, .intervall = _intervall}
            If frm.ShowDialog() = DialogResult.OK Then
                _server = frm.server
                _datenbank = frm.datenBank
                _benutzer = frm.benutzer
                _passwort = frm.passwort
                _winStart = frm.winStart
                _intervall = frm.intervall
                SaveSettings()
            End If
        End Using
    End Sub

    Private Sub Beenden_Click(sender As Object, e As EventArgs)
        _trayIcon.Visible = False
        End
    End Sub

End Class
