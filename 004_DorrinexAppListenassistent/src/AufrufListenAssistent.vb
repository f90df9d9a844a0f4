' Starts the list assistant desktop program and stops at the first failed check. Main registers
' global exception handlers and initialises the shared application objects. Unless Schnellstart is
' set, it then checks for a printer and the short date format. Next it shows a login dialog, and
' only when that returns OK does it run the database conversion, the user and password check and
' the rights check before opening the Listenassistent form. The module fields AppObj and
' AppObjekte carry that state and are also read by the background speller thread and by
' GetTemplateDB. GetTemplateDB finds the report template directory from saved settings or by
' asking the user.
Imports System.Threading
Imports Dorrinex.Base.HW.Allgemein.Funktionen
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Functions
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Konstanten
Imports Dorrinex.Base.HW.Allgemein.DorrinexSplash
Imports Dorrinex.Base.Com.Allgemein.DatabaseUpdate
Imports Dorrinex.Base.HW.Manager.BasisManager
Imports Dorrinex.Base.Com.Manager
Imports System.Drawing.Printing
Imports Dorrinex.Base.Com.Manager.Rechteverwaltungsmanager
Imports Dorrinex.Base.Com.Manager.BenutzerManager
Imports Dorrinex.Base.Com.Manager.BackupSecurityManager
Imports Dorrinex.Framework.Base
Module AufrufListenAssistent


    ''' <summary>
    ''' Taken from AppObjekte in Main and read by LadeSpellerDictionary and GetTemplateDB, so it
    ''' must be set before either of them runs.
    ''' </summary>
    Public AppObj As Base.HW.Allgemein.ApplicationObject.ApplicationObject
    Public AppObjekte As Dorrinex.Base.Com.Allgemein.ApplicationObjects.AppOjects
    ''' <summary>
    ''' Main ends the process at once when this holds -99.
    ''' </summary>
    Public GlobalesApplicationKnz As Int32

    Public GlobalerComMgr As ADBComm.CommMgr

    ''' <summary>
    ''' Used both as AppObj.Name and as the login dialog's ApplicationName.
    ''' </summary>
    Const cAppName = "ADHandwerk_Listenassistent"
    Const cRightsDB = "Rights"
    Const cDB = "HW"
    Const cLocalServer = "(local)"
    Const cLuL = "Die Berichte für List und Label "
    ''' <summary>
    ''' Settings section under which GetTemplateDB reads and saves the template directory.
    ''' </summary>
    Const cAppNameHandwerk As String = "ADHandwerk 2000"
    Const cTemplateBew As String = "TemplateDB"
    ''' <summary>
    ''' Key under which GetTemplateDB writes its result to the "STANDARD" registry section.
    ''' </summary>
    Const DBPfad As String = "DBPfad"
    Private loginmessage As String = ""
    ''' <summary>
    ''' KritischerFehler selects the outcome: when it is set, the report carries the abort text and
    ''' Application.Exit follows; otherwise the error is only reported and the program keeps
    ''' running.
    ''' </summary>
    Public Sub UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        Dim ex As Exception = CType(e.ExceptionObject, Exception)

        If KritischerFehler Then
            FehlerAuswertung("", _
                             ex, ADErrorType.fSystemError, _
                             "Das Programm wird abgebrochen", ADErrButtonStyle.fOK, True, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, True, 0, "")
            Application.Exit()
        Else
            FehlerAuswertung("", _
                             ex, ADErrorType.fSystemError, _
                             "", ADErrButtonStyle.fOK, True, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
        End If

    End Sub
    ''' <summary>
    ''' Receives exceptions from Windows Forms UI threads and applies the same KritischerFehler
    ''' branching as UnhandledException.
    ''' </summary>
    Private Sub ThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        If KritischerFehler Then
            FehlerAuswertung("", _
                             e.Exception, ADErrorType.fSystemError, _
                             "Das Programm wird abgebrochen", ADErrButtonStyle.fOK, True, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, True, 0, "")
            Application.Exit()
        Else
            FehlerAuswertung("", _
                             e.Exception, ADErrorType.fSystemError, _
                             "", ADErrButtonStyle.fOK, True, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
        End If

    End Sub

    ''' <summary>
    ''' Only DialogResult.OK continues the startup; any other result lets Main fall through and
    ''' return without running the program.
    ''' </summary>
    Private loginresult As DialogResult
    ''' <summary>
    ''' STAThread is needed because the login form, the splash and the FolderBrowserDialog are
    ''' Windows Forms UI that requires a single-threaded apartment.
    ''' </summary>
    <STAThread()> Public Sub Main()
        Dim args(2) As String
        Dim loginform As New Base.HW.Allgemein.LoginDialog.Login

        'Falls Unhandled exception auftritt
        Dim Splash As XtraFormSplash = Nothing
        Try

            'This code must be run before your app initializes 
            ApplicationFactory.Create(Of Dorrinex.Base.Com.Allgemein.ApplicationObjects.AppOjects)()

            ' Handlers are attached after the factory call, so an exception raised before this
            ' point reaches only the outer Catch.
            AddHandler System.AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledException
            AddHandler Application.ThreadException, AddressOf ThreadException

            Cursor.Current = Cursors.WaitCursor

            ' ApplicationFactory.Application is read back here, so the Create call above must
            ' already have run.
            AppObjekte = ApplicationFactory.Application
            AppObj = AppObjekte.Appobj
            AppObj.Name = cAppName
            AppObj.FuerApplication = AppObj.AppHandwerk
            AppObj.AufrufAppObjVonVB6Exe = False
            AppObj.Init()

            If Not AppObj.Schnellstart Then

                ' With no printer installed, startup ends after a critical message and before the
                ' login dialog.
                If PrinterSettings.InstalledPrinters.Count() = 0 Then
                    Cursor.Current = Cursors.Default
                    FehlerAuswertung(AppObj.User, _
                                     Nothing, ADErrorType.fCriticalError, _
                                     "Es ist kein Drucker installiert, bitte installieren Sie einen Drucker!", ADErrButtonStyle.fOK, False, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
                    Exit Sub

                End If
            Else
                Cursor.Current = Cursors.WaitCursor

            End If

            Cursor.Current = Cursors.WaitCursor

            ' Makes relative paths resolve against the program directory.
            ChDir(AppObj.EXEDIR)

            If GlobalesApplicationKnz = -99 Then
                End
            End If

            If Not AppObj.Schnellstart Then
                Cursor.Current = Cursors.Default
                ' If the check fails, the user sees the message and End terminates the process.
                If Not Functions.CheckSystemDateFormat() Then
                    FehlerAuswertung(AppObj.User, _
                                     Nothing, ADErrorType.fError, _
                                     "Das ""kurze"" Systemdatum hat nicht das benötigte Format (TT.MM.JJJJ)." & ControlChars.CrLf & ControlChars.CrLf & "Bitte korrigieren Sie dies in den Länder- bzw. Regionaleinstellungen (Windows Systemsteuerung)." & ControlChars.CrLf & "Das Programm wrid beeendet", ADErrButtonStyle.fOK, False, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
                    End
                End If
            End If

            Cursor.Current = Cursors.WaitCursor

            ' Builds the processing date as day.month.year with zero padding; for example day 7
            ' and month 9 give "07.09." followed by the four-digit year.
            AppObj.SetzeVerarbeitungsdatum(Format(Today.Day, "00") & "." & Format(Today.Month, "00") & "." & Format(Today.Year, "0000"))


            ' Called before the login dialog is shown, because Windows Forms accepts this setting
            ' only before the first window is created.
            Application.SetCompatibleTextRenderingDefault(False)

            Application.EnableVisualStyles()
            loginform.ApplicationName = cAppName
            loginform.UseSavedNames = True
            loginform.DB = cDB
            loginform.Server = cLocalServer
            loginform.Caption = "Anmeldung DORRINEX Listenassistent"
            Cursor.Current = Cursors.Default
            ' The user, password, server and database are copied into AppObj whatever the result;
            ' only the OK branch uses them further.
            loginresult = loginform.ShowDialog()
            Cursor.Current = Cursors.WaitCursor

            ' The user name is stored in upper case, and every later call and message in Main uses
            ' that form.
            AppObj.User = loginform.User.ToUpper
            AppObj.PasswordHW = loginform.Password
            AppObj.ServernameHW = loginform.Server

            AppObj.DBName = loginform.DB

            If loginresult = DialogResult.OK Then
                ' DoEvents lets the splash paint, because the UI thread stays busy with startup
                ' work until Application.Run.
                Splash = New XtraFormSplash()
                Application.DoEvents()

                Splash.Show()
                Application.DoEvents()
                Splash.Refresh()

                Cursor.Current = Cursors.WaitCursor


                ' Runs with the server and database from the login before ConvertHW below receives
                ' AppObj.SQLUser and AppObj.SQLPassword.
                AppObj.ErmittleUserPasswort(AppObj.ServernameHW, AppObj.DBName)

                Cursor.Current = Cursors.Default
                ' Using disposes the manager on every exit from the block, including the Exit Sub
                ' taken when ConvertHW returns False.
                Using dbu As New DatabaseManager()                '   DatabaseManager


                    If Not dbu.ConvertHW(MakePath(AppObj.EXEDIR, "\DTS\INITDB"), AppObj.EXEDIR, "HW", AppObj.DBName, AppObj.ServernameHW, AppObj.SQLUser, AppObj.SQLPassword, AppObj.User) Then
                        Exit Sub
                    End If

                End Using

                Cursor.Current = Cursors.WaitCursor

                Functions.BenutzermanagerObj = AppObjekte.Benutzer
                AppObjekte.Benutzer.MitWindowsLogin = True

                ' MitWindowsLogin is set just before this check; on success, PasswordHW is
                ' replaced with the decoded stored password.
                If Functions.BenutzermanagerObj.PruefeBenutzerUndKennwort(AppObj.User, AppObj.PasswordHW, True) = True Then

                    Cursor.Current = Cursors.WaitCursor

                    AppObj.PasswordHW = AppObjekte.Benutzer.KennwortDecodiert(AppObj.User)


                    Functions.RechtemanagerObj = AppObjekte.RechteVerwaltung
                    ' Rights are read twice: first for "\Handwerk" with False, then for the
                    ' Listenassistent rights path with True, and RightPrint then tests that right.
                    RechtemanagerObj.ReadUserRights("\Handwerk", AppObj.EXEDIR, False)

                    Functions.RechtemanagerObj = AppObjekte.RechteVerwaltung
                    RechtemanagerObj.ReadUserRights(RechtemanagerObj.RechtePfadString(RightNames.Listenassistent), AppObj.EXEDIR, True)

                    If RightPrint(RightNames.Listenassistent, True) = True Then

                        Cursor.Current = Cursors.Default
                        ' Both flags are False, so saved settings are read, a trailing ADP file
                        ' name is stripped and the result is saved.
                        AppObj.ReportDBTemplateDir = GetTemplateDB(False, False)

                        Cursor.Current = Cursors.WaitCursor


                        If Not AppObj.Schnellstart Then

                            ' Appending "" turns a Nothing result into an empty string before
                            ' SetzeRightdate receives it.
                            Dim vonrightdate As String = Functions.BenutzermanagerObj.VonRightDatumJMT(AppObj.User) & ""
                            Dim bisrightdate As String = Functions.BenutzermanagerObj.BisRightDatumJMT(AppObj.User) & ""


                            AppObj.SetzeRightdate(vonrightdate, bisrightdate)
                        Else
                            ' In quick start the right date range is cleared and switched off.
                            AppObj.SetzeRightdate("", "")
                            AppObj.MitRightDate = False
                        End If

                        Cursor.Current = Cursors.WaitCursor


                        ' The speller loads alongside the rest of startup and the thread is never
                        ' joined; LadeSpellerDictionary catches its own errors, so they do not
                        ' reach UnhandledException.
                        Dim SpellerThread As New System.Threading.Thread(AddressOf LadeSpellerDictionary)
                        SpellerThread.Start()


                        'Die ProgramOptionen nachlesen
                        Dim OptionenPruefung As New Base.Com.Allgemein.CheckOptions.CheckOptionsHW
                        If Not AppObj.Schnellstart Then
                            ' Errors from the options check are ignored so that startup continues;
                            ' the object reference is released either way.
                            Try
                                OptionenPruefung.CheckOptions()
                            Catch Ex As Exception

                            Finally
                                OptionenPruefung = Nothing

                            End Try
                        End If
                        AppObj.HW.FirmendatenHW.GetFirmendaten()


                        Cursor.Current = Cursors.WaitCursor


                        Dim berichtell As New ADReportLLUpdate.clsReportLLUpdateClass
                        If Not AppObj.Schnellstart Then

                            ' The pair "00000000" and "99999999" counts as unrestricted and turns
                            ' MitRightDate off; any other pair turns it on, overriding what
                            ' followed SetzeRightdate above.
                            If (Functions.BenutzermanagerObj.VonRightDatumJMT(AppObj.User) = "00000000" And Functions.BenutzermanagerObj.BisRightDatumJMT(AppObj.User) = "99999999") Then
                                AppObj.MitRightDate = False
                            Else
                                AppObj.MitRightDate = True


                            End If

                        End If


                        Cursor.Current = Cursors.WaitCursor


                        AllgemeineFunktionden.DeleteAlleLL(AppObj.EXEDIR, AppObj.User)

                        Cursor.Current = Cursors.Default


                        Cursor.Current = Cursors.WaitCursor

                        AppObj.HW.FirmendatenHW.ImportDir = ""


                        Cursor.Current = Cursors.WaitCursor

                        ' Skins are registered and form skinning is enabled before the main form
                        ' is created, because DevExpress applies form skins only to forms created
                        ' afterwards.
                        DevExpress.UserSkins.BonusSkins.Register()
                        DevExpress.Skins.SkinManager.Default.RegisterAssembly(GetType(DevExpress.UserSkins.Dorrinex.StandardSkin).Assembly)
                        DevExpress.Skins.SkinManager.EnableFormSkins()

                        Cursor.Current = Cursors.Default
                        Application.DoEvents()

                        Try
                            Splash.Hide()
                            Splash.Dispose()
                        Catch ex As Exception

                        End Try

                        ' Blocks until the main form closes; Main returns after that.
                        Application.Run(New Listenassistent())

                    Else
                        FehlerAuswertung(AppObj.User, _
                                         Nothing, ADErrorType.fError, _
                                         "Sie haben nicht das Recht das Programm Handwerk zu starten.", ADErrButtonStyle.fOK, False, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
                        Try
                            Splash.Hide()
                            Splash.Dispose()
                        Catch ex As Exception

                        End Try

                        Exit Sub

                    End If

                Else
                    ' Reached when PruefeBenutzerUndKennwort rejects the user or password.
                    FehlerAuswertung(AppObj.User, _
                                     Nothing, ADErrorType.fError, _
                                     "Der Benutzer " & AppObj.User & " ist nicht bekannt oder das Passwort ist falsch", ADErrButtonStyle.fOK, False, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
                    Try
                        Splash.Hide()
                        Splash.Dispose()
                    Catch ex As Exception

                    End Try

                    Exit Sub

                End If


            End If
        Catch ex As Exception

            ' Any exception in startup is reported as non-critical; Splash may still be Nothing
            ' here, and the inner Try absorbs that.
            FehlerAuswertung("", _
                             ex, ADErrorType.fError, _
                             "", ADErrButtonStyle.fOK, True, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
            Cursor.Current = Cursors.Default

            Try
                Splash.Hide()
                Splash.Dispose()
            Catch ex2 As Exception

            End Try

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the background thread started in Main and only calls AppObj.SpellCheckerObj(False);
    ''' the local variable is never read afterwards.
    ''' </summary>
    Private Sub LadeSpellerDictionary()
        Try
            Dim SpellerObj = AppObj.SpellCheckerObj(False)

        Catch ex As Exception
            FehlerAuswertung("", _
                             ex, ADErrorType.fError, _
                             "", ADErrButtonStyle.fOK, True, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
        End Try

    End Sub


    ''' <summary>
    ''' MitFernPlatz skips reading the saved setting, so TemplateDBLocal starts empty and the folder
    ''' dialog always opens. MitSchnellstart skips the trimming and the existence check. Any error
    ''' is reported and yields "".
    ''' </summary>
    Private Function GetTemplateDB(Optional ByVal MitSchnellstart As Boolean = False, Optional ByVal MitFernPlatz As Boolean = False) As String
        Dim TemplateDBLocal As String = ""
        Dim MyFolderDialog As New System.Windows.Forms.FolderBrowserDialog
        Dim pfadstring As String = ""


        ' Preset so that a failure before the final assignment returns an empty string.
        GetTemplateDB = ""
        Try
            Const BEZEICHNUNG As String = "TemplateDB"
            Const DEF_VERZEICHNIS As String = "STANDARD"

            If MitFernPlatz = False Then
                AppObj.HW.BenutzeroptionenHW.GetSetting(cAppNameHandwerk, BEZEICHNUNG, TemplateDBLocal, DEF_VERZEICHNIS, "", "", "", True)
            End If

            ' The comparison ignores case. For example, "D:\Rep\REPHW.ADP" becomes "D:\Rep", which
            ' is saved back so the suffix is not met again.
            If MitSchnellstart = False AndAlso TemplateDBLocal.Length > 0 Then
                ' Link entferenen
                If Trim(UCase(Right(TemplateDBLocal, 10))) = "\REPHW.ADP" Then
                    TemplateDBLocal = TemplateDBLocal.Trim
                    TemplateDBLocal = TemplateDBLocal.Substring(0, TemplateDBLocal.Length - 10)
                    AppObj.HW.BenutzeroptionenHW.SaveSetting(cAppNameHandwerk, BEZEICHNUNG, TemplateDBLocal, DEF_VERZEICHNIS, "Pfad fÜr MasterReportDB", True)
                End If
            End If

            If MitSchnellstart = False AndAlso TemplateDBLocal.Length > 0 Then
                ' A saved directory is kept only if it holds Berichtell\Standard.Bel; otherwise it
                ' is cleared so the user is asked below.
                If System.IO.File.Exists(MakePath(TemplateDBLocal, "\Berichtell\Standard.Bel")) = False Then
                    TemplateDBLocal = ""
                End If
            End If

            If TemplateDBLocal.Length = 0 Then
                FehlerAuswertung(AppObj.User, Nothing, ADErrorType.fError, "Das Verzeichnis für die Berichtsdateien wurde nicht gefunden. Im Mehrplatzbetrieb ist dieses in der Netzwerkumgebung zu suchen, im Einplatzbetrieb ist ein Verzeichniss des Arbeitsplatzes notwendig!", ADErrButtonStyle.fOK, True, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")

                ' The dialog result is not checked; Cancel leaves SelectedPath empty, which raises
                ' the error below.
                MyFolderDialog.ShowDialog()

                pfadstring = MyFolderDialog.SelectedPath
                If pfadstring.Length = 0 Then

                    Err.Raise(vbObjectError + 1000, AppObj.Name, "Kein Berichtsverzeichnis eingegeben")


                Else
                    TemplateDBLocal = MakePath(pfadstring)

                    ' A chosen folder is accepted if it holds Standard.Bel in either Berichtell or
                    ' BerichtellOrg, and it is saved to the settings only when MitFernPlatz is
                    ' False.
                    If System.IO.File.Exists(MakePath(pfadstring, "\Berichtell\Standard.Bel")) Or System.IO.File.Exists(MakePath(pfadstring, "\BerichtellOrg\Standard.Bel")) Then
                        If MitFernPlatz Then

                        Else
                            AppObj.HW.BenutzeroptionenHW.SaveSetting(cAppNameHandwerk, BEZEICHNUNG, TemplateDBLocal, DEF_VERZEICHNIS, "Pfad fÜr MasterReportDB", True)
                        End If
                    Else
                        ' Err.Raise surfaces as an exception in the Catch below, so the function
                        ' reports it and returns "".
                        Err.Raise(vbObjectError + 1000, AppObj.Name, "Es existiert kein Berichtsverzeichnis im Verzeichnis: " & pfadstring)
                    End If

                End If

            End If

            GetTemplateDB = TemplateDBLocal
        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex, ADErrorType.fError, "", ADErrButtonStyle.fOK, True, False, "", "", "", "", "", ADAcceptButton.fButton1, ADCancelButton.fButton1, False, 0, "")
            GetTemplateDB = ""
        End Try
        ' Runs after the lookup even when it failed, writing its result, which is empty after a
        ' failure. It is skipped with MitFernPlatz.
        Try
            If MitFernPlatz = False Then
                SaveSettingRegistry(cAppNameHandwerk, "STANDARD", DBPfad, GetTemplateDB, "", False)
            End If
            MyFolderDialog.Dispose()
            MyFolderDialog = Nothing
        Catch ex As Exception

        End Try

    End Function
End Module
