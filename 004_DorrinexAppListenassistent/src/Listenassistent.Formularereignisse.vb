' Handles the list assistant window's form events. On close it saves the ribbon toolbar and
' manager layouts and the menu, unless the standard menu is to be restored. Key events recheck
' Caps Lock.
Imports Dorrinex.Base.HW.Allgemein.ApplicationObject
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung
Imports Dorrinex.Base.Com.Allgemein
Imports Dorrinex.Skins
Partial Public Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub Listenassistent_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' When _StandardMenuWiederHerstellen is set, nothing is written, so the layout files
            ' on disk stay as they were.
            If Not _StandardMenuWiederHerstellen Then
                rbcMain.Toolbar.SaveLayoutToXml(xmlToolBarFile)
                rbcMain.Manager.SaveLayoutToXml(xmlManagerFile)
                WriteMenuXML()
            End If
        Catch ex As Exception
            ' Save errors are reported with the application user and swallowed, so closing is not
            ' interrupted.
            FehlerAuswertung(AufrufListenAssistent.AppObj.User, ex)
        End Try
    End Sub

    Private Sub Listenassistent_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Listenassistent_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub

    ''' <summary>
    ''' KeyDown and KeyPress both recheck Caps Lock, so the state refreshes on any keystroke.
    ''' </summary>
    Private Sub Listenassistent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        CheckCapsLock()
    End Sub

    Private Sub Listenassistent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        CheckCapsLock()
    End Sub
End Class
