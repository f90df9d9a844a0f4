Partial Public Class Listenassistent
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer
	Public Shared xmlToolBarFile As String = AufrufListenAssistent.AppObj.EXEDIR & "\ToolbarHw.xml"
	Public Shared xmlManagerFile As String = AufrufListenAssistent.AppObj.EXEDIR & "\ManagerHw.xml"
	Public Shared xmlMenuFile As String = AufrufListenAssistent.AppObj.EXEDIR & "\MenuHw.xml"
End Class
