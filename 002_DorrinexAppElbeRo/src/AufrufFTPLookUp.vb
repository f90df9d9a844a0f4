' Startup path for the desktop program. Main reads stored connection values from the registry and
' either shows a login dialog or logs in silently with them. It then opens the connection, checks
' user and password, reads rights and checks the start right. Next it resolves the report
' directory, sets the date-range rights, saves the login and runs the message loop with
' AppContext. The two exception handlers send errors to FehlerAuswertung and end the application
' only when KritischerFehler is set. GetTemplateDB finds the report directory from user options,
' falls back to a folder prompt, and writes the result to the registry.
Imports System.IO
Imports Dorrinex.Base.Com.Allgemein.ApplicationObjects
Imports Dorrinex.Base.Com.Manager.BenutzerManager
Imports Dorrinex.Base.Com.Manager.Rechteverwaltungsmanager
Imports Dorrinex.Base.HW.Allgemein.ApplicationObject
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports Dorrinex.Base.HW.Allgemein.Funktionen
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Functions
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Konstanten
Imports Dorrinex.Base.HW.Allgemein.LoginDialog
Imports Dorrinex.Framework.Base

Public Module AufrufFTPLookUp

    ''' <summary>
    ''' AppObj and AppObjekte are Nothing until Main assigns them. GetTemplateDB reads AppObj, so it
    ''' only works once Main has done that.
    ''' </summary>
    Public AppObj As ApplicationObject
    Public AppObjekte As AppOjects
    Private loginmessage As String = ""
    Private Const cAppName As String = "ADHandwerk_Gesamt 2000"
    Private Const cRightsDB As String = "Rights"
    Private Const cDB As String = "HW"
    Private Const cLocalServer As String = "(local)"
    ''' <summary>
    ''' Within this module it is only read: Main ends the program when it equals -99 after
    ''' AppObj.Init.
    ''' </summary>
    Public GlobalesApplicationKnz As Integer
    Private Const cLuL As String = "Die Berichte für List und Label "
    Private loginresult As System.Windows.Forms.DialogResult

    Public Const cAppNameHandwerk As String = "ADHandwerk 2000"
    Private Const cTemplateBew As String = "TemplateDB"
    Private Const DBPfad As String = "DBPfad"

    <STAThread()>
    Public Sub Main()
        ApplicationFactory.Create(Of AppOjects)()
        ' Both handlers are attached before any startup work. ThreadException receives exceptions
        ' from the Windows Forms message loop, and UnhandledException receives those escaping any
        ' other thread.
        AddHandler AppDomain.CurrentDomain.UnhandledException,
            AddressOf UnhandledException
        AddHandler Application.ThreadException,
            AddressOf ThreadException
        Dim arrStrings(2) As String
        Dim frmLogin As New Login

        ' Aus der Registry einlesen:
        Try
            OtherMethods._server = GetSetting(cAppNameHandwerk, "NotfallAuftrag", " Server", "")
            OtherMethods._datenbank = GetSetting(cAppNameHandwerk, "NotfallAuftrag", "Datenbank", "")
            OtherMethods._benutzer = GetSetting(cAppNameHandwerk, "NotfallAuftrag", "Benutzer", "")
            OtherMethods._passwort = Entschluesselt(GetSetting(cAppNameHandwerk, "NotfallAuftrag", "Passwort", ""))
            ' Only an empty or whitespace value or "0" gives False. Any other text, such as "1",
            ' gives True.
            Dim winStartstr As String = GetSetting(cAppNameHandwerk, "NotfallAuftrag", "WindowsStart", "0")
            If winStartstr.Trim = "" Or winStartstr.Trim = "0" Then
                OtherMethods._winStart = False
            Else
                OtherMethods._winStart = True
            End If

            Cursor.Current = Cursors.WaitCursor

            AppObjekte = CType(ApplicationFactory.Application, AppOjects)
            AppObj = AppObjekte.Appobj
            AppObj.Name = cAppName
            AppObj.FuerApplication = AppObj.AppHandwerk
            AppObj.AufrufAppObjVonVB6Exe = False

            ' ChDir runs after Init and uses EXEDIR, so relative paths from then on resolve
            ' against that directory.
            AppObj.Init()
            ChDir(AppObj.EXEDIR)
            If GlobalesApplicationKnz = -99 Then
                End
            End If
            Cursor.Current = Cursors.WaitCursor

            ' Each part is zero-padded to give day.month.year. For example, day 5 and month 3 give
            ' "05.03." followed by the four-digit year.
            AppObj.SetzeVerarbeitungsdatum(Format(Today.Day, "00") + "." + Format(Today.Month, "00") + "." + Format(Today.Year, "0000"))

            Application.SetCompatibleTextRenderingDefault(False)
            Application.EnableVisualStyles()

            ' The dialog starts from saved names, database "HW" and server "(local)". The
            ' stored-values branch skips the dialog and sets loginresult to OK itself.
            If OtherMethods._server.Trim = "" Then
                frmLogin.ApplicationName = cAppName
                frmLogin.UseSavedNames = True
                frmLogin.DB = cDB
                frmLogin.Server = cLocalServer
                frmLogin.Caption = "Anmeldung Dorrinex-Mobile Auftragsüberwachung"
                Cursor.Current = Cursors.Default
                loginresult = frmLogin.ShowDialog()
                Cursor.Current = Cursors.WaitCursor
                ' Both branches upper-case the user name with the current culture, so the later
                ' user check and the saved value always use the same case.
                AppObj.User = frmLogin.User.ToUpper(System.Globalization.CultureInfo.CurrentCulture)
                AppObj.PasswordHW = frmLogin.Password
                AppObj.ServernameHW = frmLogin.Server
                AppObj.DBName = frmLogin.DB
            Else
                AppObj.User = OtherMethods._benutzer.ToUpper(System.Globalization.CultureInfo.CurrentCulture)
                AppObj.PasswordHW = OtherMethods._passwort
                AppObj.ServernameHW = OtherMethods._server
                AppObj.DBName = OtherMethods._datenbank
                loginresult = DialogResult.OK
            End If

            ' Any dialog result other than OK, such as Cancel, ends the program without changing
            ' the saved settings.
            If loginresult = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                If AppObj.ErmittleUserPasswort(AppObj.ServernameHW, AppObj.DBName) = False Then
                    FehlerAuswertung(AppObj.User, Nothing, ADErrorType.ADerrMsg, "Es konnte keine Verbindung hergestellt werden. Prüfen Sie die Zugangsdaten!", ADErrButtonStyle.OKStyle, False, False)
                    OtherMethods._benutzer = ""
                    OtherMethods._passwort = ""
                    OtherMethods._server = ""
                    OtherMethods._datenbank = ""
                    OtherMethods.SaveSettings()
                    End
                End If
                Cursor.Current = Cursors.WaitCursor

                ' The user manager is put into the shared Functions field before the password
                ' check because the same field supplies the right dates further down.
                Functions.BenutzermanagerObj = AppObjekte.Benutzer
                AppObjekte.Benutzer.MitWindowsLogin = True
                If Functions.BenutzermanagerObj.PruefeBenutzerUndKennwort(AppObj.User, AppObj.PasswordHW, True) = True Then

                    Cursor.Current = Cursors.WaitCursor
                    ' From here on the password is the value returned by KennwortDecodiert,
                    ' and this is the value that is later written, protected, to the saved
                    ' settings.
                    AppObj.PasswordHW = AppObjekte.Benutzer.KennwortDecodiert(AppObj.User)

                    ' The second read takes its path from RechtePfadString on the same manager, so
                    ' the general "\Handwerk" read comes first. RightPrint then tests E00000000
                    ' against the rights that have been loaded.
                    Functions.RechtemanagerObj = AppObjekte.RechteVerwaltung
                    Functions.RechtemanagerObj.ReadUserRights("\Handwerk", AppObj.EXEDIR, False)
                    Functions.RechtemanagerObj = AppObjekte.RechteVerwaltung
                    Functions.RechtemanagerObj.ReadUserRights(Functions.RechtemanagerObj.RechtePfadString(RightNames.E00000000), AppObj.EXEDIR, True)

                    If Functions.RightPrint(RightNames.E00000000, True) Then


                        ' Both optional flags are False here, so GetTemplateDB reads, checks,
                        ' possibly prompts and writes the registry. On failure it returns an empty
                        ' string, and startup still continues.
                        AppObj.ReportDBTemplateDir = GetTemplateDB()


                        Cursor.Current = Cursors.WaitCursor

                        ' Concatenating with "" turns a Nothing result into an empty string before
                        ' it reaches SetzeRightdate.
                        If AppObj.Schnellstart = False Then

                            Dim von As String =
                                Functions.BenutzermanagerObj.VonRightDatumJMT(AppObj.User) & ""
                            Dim bis As String =
                                Functions.BenutzermanagerObj.BisRightDatumJMT(AppObj.User) & ""
                            AppObj.SetzeRightdate(von, bis)
                        Else
                            AppObj.SetzeRightdate("", "")
                            AppObj.MitRightDate = False
                        End If

                        AppObj.HW.FirmendatenHW.GetFirmendaten()
                        Cursor.Current = Cursors.WaitCursor
                        If AppObj.Schnellstart = False Then
                            ' The range "00000000" to "99999999" counts as unrestricted and gives
                            ' False. Any other bound, for example a lower bound that is not all
                            ' zeros, gives True. This assignment comes after SetzeRightdate, so it
                            ' decides the final MitRightDate.
                            If Functions.BenutzermanagerObj.VonRightDatumJMT(AppObj.User) =
                                "00000000" _
                                And Functions.BenutzermanagerObj.BisRightDatumJMT(AppObj.User) =
                                "99999999" Then
                                AppObj.MitRightDate = False
                            Else
                                AppObj.MitRightDate = True
                            End If
                        End If

                        Cursor.Current = Cursors.WaitCursor
                        AppObj.HW.FirmendatenHW.ImportDir = ""

                        Cursor.Current = Cursors.WaitCursor
                        ' The login is saved only after the connection, the user check and the
                        ' start right have all passed. Every failing branch saves empty values
                        ' instead and ends the program.
                        OtherMethods._benutzer = AppObj.User
                        OtherMethods._passwort = AppObj.PasswordHW
                        OtherMethods._server = AppObj.ServernameHW
                        OtherMethods._datenbank = AppObj.DBName
                        OtherMethods.SaveSettings()
                        ' Application.Run blocks until the AppContext ends, and Main returns after
                        ' that.
                        Application.DoEvents()
                        Application.EnableVisualStyles()
                        Application.Run(New AppContext())
                    Else
                        FehlerAuswertung(AppObj.User, Nothing,
                                         ADErrorType.ADerrMsg,
                                         "Sie haben nicht das Recht das Programm Handwerk zu starten.",
                                         ADErrButtonStyle.OKStyle, False, False)
                        OtherMethods._benutzer = ""
                        OtherMethods._passwort = ""
                        OtherMethods._server = ""
                        OtherMethods._datenbank = ""
                        OtherMethods.SaveSettings()
                        End
                    End If
                Else
                    FehlerAuswertung(AppObj.User, Nothing, ADErrorType.ADerrMsg,
                                     "Der Benutzer " & AppObj.User &
                                     " ist nicht bekannt oder das Passwort ist falsch",
                                     ADErrButtonStyle.OKStyle, False, False)
                    OtherMethods._benutzer = ""
                    OtherMethods._passwort = ""
                    OtherMethods._server = ""
                    OtherMethods._datenbank = ""
                    OtherMethods.SaveSettings()
                    End
                End If
            Else
                End
            End If
        Catch ex As Exception
            ' Any exception on the startup path is reported here and the program ends. Unlike the
            ' failing branches, this one leaves the saved login values untouched.
            FehlerAuswertung("", ex)
            Cursor.Current = Cursors.Default
            End
        End Try
    End Sub

    ''' <summary>
    ''' If KritischerFehler is set, the error is reported with the abort text and the extra final
    ''' flag, and then Application.Exit is called. Otherwise it is only reported.
    ''' </summary>
    Public Sub UnhandledException(ByVal sender As Object, _
                                  ByVal e As UnhandledExceptionEventArgs)
        Dim ex As Exception = e.ExceptionObject

        If KritischerFehler = True Then
            ' Hier wird der Fehler entweder in einer Datenbank oder in einer Datei bzw. durch eine Message
            ' am Bildschim bekannt gegeben
            FehlerAuswertung("", ex, ADErrorType.ADerrSystem, "Das Programm wird abgebrochen", ADErrButtonStyle.OKStyle, True, False, "", "", "", "", "", , , True)
            ' Fehler, der zum Programmabbruch führt.
            Application.Exit()
        Else
            ' Hier wird der Fehler entweder in einer Datenbank oder in einer Datei bzw. durch eine Message
            ' am Bildschim bekannt gegeben
            FehlerAuswertung("", ex, ADErrorType.ADerrSystem, "", ADErrButtonStyle.OKStyle, True, False)
            ' Fehler, der nicht zum Programmabbruch führt.
        End If
    End Sub

    ' Diese Prozedur wird als Ereignis aufgerufen werden, welches nicht abgefangen werden konnte.
    Private Sub ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' Same decision as in UnhandledException, but for exceptions from the message loop. In the
        ' non-critical case the message loop keeps running after the report.
        If KritischerFehler = True Then
            FehlerAuswertung("", e.Exception, ADErrorType.ADerrSystem, "Das Programm wird abgebrochen", ADErrButtonStyle.OKStyle, True, False, "", "", "", "", "", , , True)
            ' Fehler, der zum Programmabbruch führt.
            Application.Exit()
        Else
            FehlerAuswertung("", e.Exception, ADErrorType.ADerrSystem, "", ADErrButtonStyle.OKStyle, True, False)
            ' Fehler, der nicht zum Programmabbruch führt.
        End If
    End Sub


#Region "Templatarbeit"
    ' Template-Behandlung
    Private Function GetTemplateDB(Optional ByVal MitSchnellstart As Boolean = False,
                                   Optional ByVal MitFernPlatz _
                                   As Boolean = False) As String
        ' TemplateDir starts empty and holds a path only after the options read fills it or the
        ' user picks a folder.
        Dim TemplateDir As String = ""
        Dim objDirChooser As New FolderBrowserDialog
        Dim firstDir As String = ""

        Try
            GetTemplateDB = ""
            ' With MitFernPlatz nothing is read here, so TemplateDir stays empty and the prompt
            ' below is reached.
            If MitFernPlatz = False Then
                AppObj.HW.BenutzeroptionenHW.GetSetting(cAppNameHandwerk, cTemplateBew, TemplateDir, "STANDARD", "", "", "", True)
            End If

            If MitSchnellstart = False Then
                ' A stored path ending in the 10-character "\REPHW.ADP" is cut back to its folder
                ' and saved again. For example, "D:\Berichte\REPHW.ADP" (21 characters) becomes
                ' "D:\Berichte" (11 characters).
                If TemplateDir.Length > 0 AndAlso Trim(UCase(Right(TemplateDir, 10))) = "\REPHW.ADP" Then
                    TemplateDir = TemplateDir.Trim
                    TemplateDir = TemplateDir.Substring(0, TemplateDir.Length - 10)
                    ' Vorübergehend
                    AppObj.HW.BenutzeroptionenHW.SaveSetting(cAppNameHandwerk, cTemplateBew,
                                                             TemplateDir, "STANDARD",
                                                             "Pfad fÜr MasterReportDB",
                                                             True)
                End If
                ' The stored folder is kept only if Berichtell\Standard.Bel exists beneath it,
                ' otherwise it is cleared to force the prompt. With MitSchnellstart this check and
                ' the cut above are skipped.
                If TemplateDir.Length > 0 Then
                    If File.Exists(MakePath(TemplateDir, "\Berichtell\Standard.Bel")) = False _
                        Then TemplateDir = ""
                End If
            End If

            If TemplateDir.Length = 0 Then
                FehlerAuswertung(AppObj.User, Nothing, ADErrorType.ADerrMsg,
                                 "Das Verzeichnis für die Berichtsdateien wurde nicht gefunden. Im Mehrplatzbetrieb ist dieses in der Netzwerkumgebung zu suchen, im Einplatzbetrieb ist ein Verzeichniss des Arbeitsplatzes notwendig!",
                                 ADErrButtonStyle.OKStyle, True, False)


                ' The dialog result is not checked. On Cancel, SelectedPath is empty, the raise
                ' below follows and the catch returns "".
                objDirChooser.ShowDialog()
                firstDir = objDirChooser.SelectedPath

                ' Berichtsverzeichnis aus den Einstellungen bestimmen:
                If firstDir.Length = 0 Then
                    Err.Raise(vbObjectError + 1000, AppObj.Name, "Kein Berichtsverzeichnis eingegeben")
                End If

                TemplateDir = MakePath(firstDir)
                ' The picked folder is accepted if either Berichtell or BerichtellOrg holds
                ' Standard.Bel. The stored value is MakePath(firstDir), not the subfolder.
                If (File.Exists(MakePath(firstDir, "\Berichtell\Standard.Bel")) = False) And (File.Exists(MakePath(firstDir, "\BerichtellOrg\Standard.Bel")) = False) Then
                    Err.Raise(vbObjectError + 1000, AppObj.Name, "Es existiert kein Berichtsverzeichnis im Verzeichnis: " & firstDir)
                Else
                    If MitFernPlatz = False Then
                        AppObj.HW.BenutzeroptionenHW.SaveSetting(cAppNameHandwerk, cTemplateBew, TemplateDir, "STANDARD", "Pfad fÜr MasterReportDB", True)
                    End If
                End If

            End If

            GetTemplateDB = TemplateDir

        Catch ex As Exception
            ' Every error in the lookup, including the two raises, ends up here and gives an empty
            ' result.
            FehlerAuswertung(AppObj.User, ex)
            GetTemplateDB = ""
        End Try

        ' Das Berichtsverzeichnis in die Registry schreiben
        Try
            ' This runs after the lookup whether it succeeded or not, writing its result (empty
            ' after a failure), and it is skipped for MitFernPlatz just like the reads and writes
            ' above.
            If MitFernPlatz = False Then
                SaveSettingRegistry(cAppNameHandwerk, "STANDARD", DBPfad, GetTemplateDB, "", False)
            End If
            ' The folder dialog is disposed in every case, whether or not it was shown.
            objDirChooser.Dispose()
            objDirChooser = Nothing
        Catch ex As Exception
        End Try

        ' The returned value is the same one written to the registry above, so an empty string
        ' after a failure is both stored and returned.
        Return GetTemplateDB
    End Function


#End Region


End Module
