Imports Dorrinex.Base.Com.Allgemein.ApplicationObjects
Imports Dorrinex.Base.HW.Allgemein.ApplicationObject
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports Dorrinex.Base.HW.Allgemein.Funktionen
Imports Dorrinex.Base.HW.Allgemein.LoginDialog
Imports Dorrinex.Framework.Base

''' <summary>
''' The application objects TelteRexMain reads, and the login that My.Application runs before the
''' main window opens.
''' </summary>
Public Module AufrufTelteRex

    Public AppObj As ApplicationObject
    Public AppObjekte As AppOjects
    Private Const cAppName As String = "ADHandwerk_TelteRex"

    ''' <summary>
    ''' Creates the application objects, shows the login dialog and checks connection, user and
    ''' password, then reads the company data. False, after the message, when the main window
    ''' must not open.
    ''' </summary>
    Public Function Anmelden() As Boolean
        ApplicationFactory.Create(Of AppOjects)()
        AppObjekte = CType(ApplicationFactory.Application, AppOjects)
        AppObj = AppObjekte.Appobj
        AppObj.Name = cAppName
        AppObj.FuerApplication = AppObj.AppHandwerk
        AppObj.Init()

        Dim loginform As New Login With {.ApplicationName = cAppName, .UseSavedNames = True, .DB = "HW", .Server = "(local)",
                                         .Caption = "Anmeldung DORRINEX TelteRex"}
        If loginform.ShowDialog() <> DialogResult.OK Then Return False
        AppObj.User = loginform.User.ToUpper
        AppObj.PasswordHW = loginform.Password
        AppObj.ServernameHW = loginform.Server
        AppObj.DBName = loginform.DB

        If Not AppObj.ErmittleUserPasswort(AppObj.ServernameHW, AppObj.DBName) Then
            FehlerAuswertung(AppObj.User, Nothing, ADErrorType.ADerrMsg, "Es konnte keine Verbindung hergestellt werden. Prüfen Sie die Zugangsdaten!", ADErrButtonStyle.OKStyle)
            Return False
        End If
        Functions.BenutzermanagerObj = AppObjekte.Benutzer
        If Not Functions.BenutzermanagerObj.PruefeBenutzerUndKennwort(AppObj.User, AppObj.PasswordHW, True) Then
            FehlerAuswertung(AppObj.User, Nothing, ADErrorType.ADerrMsg, "Der Benutzer " & AppObj.User & " ist nicht bekannt oder das Passwort ist falsch", ADErrButtonStyle.OKStyle)
            Return False
        End If
        AppObj.HW.FirmendatenHW.GetFirmendaten()
        DevExpress.Skins.SkinManager.Default.RegisterAssembly(GetType(DevExpress.UserSkins.Dorrinex.StandardSkin).Assembly)
        Return True
    End Function

End Module
