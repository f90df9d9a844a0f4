/*
 * Starts a Windows Forms reminder application. Main builds the shared application object through
 * ApplicationFactory and checks the printer and short date format unless fast start is set. It
 * then reads stored login settings, verifies user and password through the user manager, opens a
 * backup connection with a fixed SQL account, resolves the report template directory with
 * GetTemplateDB, and starts a Terminerinnerung instance before a message loop without a form. The
 * static fields carry that state between Main, GetTemplateDB and the handlers. The DorrinexBeenden
 * handler disposes the reminder and ends the loop, and the two exception handlers also exit when
 * FehlerFunktionen reports a critical error.
 */
using System;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using DORRINEX.Base.COM.Manager.BackUpManager;
using Dorrinex.Framework.Base;
using Dorrinex.Base.HW.Allgemein.Funktionen;
using Dorrinex.Base.HW.Allgemein.ApplicationObject;
using Dorrinex.Base.Com.Allgemein.ApplicationObjects;
using Dorrinex.Base.HW.Manager.BasisManager;
using Dorrinex.Base.HW.Allgemein.Fehlerverwaltung;
using Dorrinex.Base.HW.Manager.TerminManager;
using DevExpress.Skins;

namespace Dorrinex.App.TerminReminder
{
	static class AufrufReminder
	{
		/// <summary>
		/// Assigned in Main from AppObjekte.Appobj; GetTemplateDB and the event handlers read it,
		/// so they depend on Main having run that far.
		/// </summary>
		public static ApplicationObject AppObj;
		public static AppOjects AppObjekte;
		/// <summary>
		/// Main ends the application right after initialisation when this holds -99.
		/// </summary>
		public static int GlobalesApplicationKnz;
		private const string cAppName = "Terminerinnerung Handwerk 2012";
		/// <summary>
		/// _MyUser and _myPassword first hold the values from the reminder settings and are later
		/// overwritten with the SQL account before the backup connection is opened; _MyServer keeps
		/// the configured server.
		/// </summary>
		public static string _MyUser;
		public static string _MyServer;
		public static string _myPassword;
		/// <summary>
		/// Set to AppObj.EXEDIR only after the report directory has been resolved.
		/// </summary>
		public static string ServicePath = "";
		/// <summary>
		/// This account and _AdiPwd are written into AppObj.SQLUser and AppObj.SQLPassword and then
		/// copied to _MyUser and _myPassword for BackUp.Init.
		/// </summary>
		static string _AdiUsr = "appuser";
		static string _AdiPwd = "<SQL_PASSWORD>";
		
		
		/// <summary>
		/// Section name used for the user option and the registry value; TemplateHW is the option
		/// key holding the report directory, DBPfad the registry value name.
		/// </summary>
		const string appnameHW = "ADHandwerk 2000";
		const string TemplateHW = "TemplateDB";
		const string DBPfad = "DBPfad";
		
		
		
		private static Terminerinnerung __TerminReminder;
		
		/// <summary>
		/// The setter moves the DorrinexBeenden handler from the old instance to the new one.
		/// Assigning null therefore only detaches it, and the instance stays subscribed exactly
		/// once.
		/// </summary>
		private static Terminerinnerung _TerminReminder
		{
			get
			{
				return __TerminReminder;
			}
			// On a static member Synchronized locks on the type, so two assignments cannot
			// interleave the unsubscribe and subscribe steps.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// One delegate for both operations; delegates compare by method, so -= removes
				// exactly what += added.
				Terminerinnerung.DorrinexBeendenEventHandler handler = _TerminReminder_DorrinexBeenden;
				if (__TerminReminder != null)
				{
					__TerminReminder.DorrinexBeenden -= handler;
				}
				__TerminReminder = value;
				if (__TerminReminder != null)
				{
					__TerminReminder.DorrinexBeenden += handler;
				}
			}
		}
		
		
		#region "Funktionen"
		
		/// <summary>
		/// Returns the report directory, or an empty string when none can be found. MitSchnellstart
		/// skips the suffix trimming and the Standard.Bel check on the stored path; MitFernPlatz
		/// skips reading and saving the user option, so the path starts empty and the folder dialog
		/// is shown.
		/// </summary>
		private static string GetTemplateDB(bool MitSchnellstart = false, bool MitFernPlatz = false)
		{
			string result = null;
			string DBPfadTemplateApp = "";
			FolderBrowserDialog fbDBTemplatePfad = new FolderBrowserDialog();
			string strPathReports = "";
			
			try
			{
				result = "";
				if (!MitFernPlatz)
				{
					string Beschreibung = "";
					AppObj.HW.BenutzeroptionenHW.GetSetting(appnameHW, TemplateHW, ref DBPfadTemplateApp, "STANDARD", "", "", ref Beschreibung, true);
				}
				// Example: a stored "C:\Rep\REPHW.ADP" ends in the 10 characters "\REPHW.ADP", is
				// cut to "C:\Rep" and saved back.
				if (! MitSchnellstart && DBPfadTemplateApp.Length > 0 && Strings.Trim(Strings.UCase(Strings.Right(DBPfadTemplateApp, 10))) == "\\REPHW.ADP")
				{
					DBPfadTemplateApp = DBPfadTemplateApp.Trim();
					DBPfadTemplateApp = DBPfadTemplateApp.Substring(0, DBPfadTemplateApp.Length - 10);
					AppObj.HW.BenutzeroptionenHW.SaveSetting(appnameHW, TemplateHW, DBPfadTemplateApp, "STANDARD", "Pfad fÜr MasterReportDB", true);
				}
				// A stored directory without Berichtell\Standard.Bel is discarded so the dialog
				// below asks for a new one.
				if (! MitSchnellstart && DBPfadTemplateApp.Length > 0 && !(File.Exists(Functions.MakePath(DBPfadTemplateApp, "\\Berichtell\\Standard.Bel"))))
				{
					DBPfadTemplateApp = "";
				}
				if (DBPfadTemplateApp.Length == 0)
				{
					FehlerFunktionen.FehlerAuswertung(AppObj.User, null, FehlerFunktionen.ADErrorType.criticalErr, "Das Verzeichnis für die Berichtsdateien wurde nicht gefunden. Im Mehrplatzbetrieb ist dieses in der Netzwerkumgebung zu suchen, im Einplatzbetrieb ist ein Verzeichniss des Arbeitsplatzes notwendig!", FehlerFunktionen.ADErrButtonStyle.OKonly, true);
					// An empty selection raises a VB error that lands in the catch, which makes
					// the result empty.
					fbDBTemplatePfad.ShowDialog();
					strPathReports = fbDBTemplatePfad.SelectedPath;
					if (strPathReports.Length == 0)
					{
						Information.Err().Raise(Constants.vbObjectError + 1000, AppObj.Name, "Kein Berichtsverzeichnis eingegeben", null, null);
					}
					else
					{
						DBPfadTemplateApp = Functions.MakePath(strPathReports);
						// A chosen folder is accepted when Standard.Bel exists under either
						// Berichtell or BerichtellOrg; otherwise the raised error again leads to
						// an empty result.
						if (File.Exists(Functions.MakePath(strPathReports, "\\Berichtell\\Standard.Bel")) | File.Exists(Functions.MakePath(strPathReports, "\\BerichtellOrg\\Standard.Bel")))
						{
							if (!MitFernPlatz)
							{
								AppObj.HW.BenutzeroptionenHW.SaveSetting(appnameHW, TemplateHW, DBPfadTemplateApp, "STANDARD", "Pfad fÜr MasterReportDB", true);
							}
						}
						else
						{
							Information.Err().Raise(Constants.vbObjectError + 1000, AppObj.Name, "Es existiert kein Berichtsverzeichnis im Verzeichnis: " + strPathReports, null, null);
						}
					}
				}
				// The result is set only here, so any error raised above leaves the empty string
				// from the catch.
				result = DBPfadTemplateApp;
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				FehlerFunktionen.FehlerAuswertung(AppObj.User, ex, FehlerFunktionen.ADErrorType.criticalErr, "", FehlerFunktionen.ADErrButtonStyle.OKonly, true);
				result = "";
				ProjectData.ClearProjectError();
			}
			// Runs after success and failure alike, so the registry DBPfad value receives the path
			// as it stood when the first block ended; errors here are cleared without a message.
			try
			{
				if (! MitFernPlatz)
				{
					Functions.SaveSettingRegistry(appnameHW, "STANDARD", DBPfad, DBPfadTemplateApp, "", false);
				}
				fbDBTemplatePfad = null;
			}
			catch (Exception ex3)
			{
				ProjectData.SetProjectError(ex3);
				ProjectData.ClearProjectError();
			}
			return result;
		}
		#endregion
		
		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		public static void Main()
		{
			try
			{
				
				// Must run before ApplicationFactory.Application is read below.
				ApplicationFactory.Create<AppOjects>();
				// Both handlers stay attached for the message loop started at the end of Main,
				// covering exceptions on other threads and on the UI thread.
				System.AppDomain.CurrentDomain.UnhandledException += new UnhandledExceptionEventHandler(UnhandledException);
				System.Windows.Forms.Application.ThreadException += new System.Threading.ThreadExceptionEventHandler(ThreadException);
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
				AppObjekte = (AppOjects) ApplicationFactory.Application;
				AppObj = AppObjekte.Appobj;
				AppObj.Name = cAppName;
				
				
				AppObj.FuerApplication = AppObj.AppHandwerk;
				AppObj.AufrufAppObjVonVB6Exe = false;
				// Name, FuerApplication and AufrufAppObjVonVB6Exe are set first so Init runs with
				// them.
				AppObj.Init();
				if (! AppObj.Schnellstart)
				{
					// With no printer installed Main returns, and the program ends without
					// entering the message loop.
					if (System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count == 0)
					{
						System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
						FehlerFunktionen.FehlerAuswertung(AppObj.User, null, FehlerFunktionen.ADErrorType.FehlerMeldung, "Es ist kein Drucker installiert, bitte installieren Sie einen Drucker!", FehlerFunktionen.ADErrButtonStyle.OKonly);
						return;
					}
				}
				else
				{
					System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
				}
				
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
				FileSystem.ChDir(AppObj.EXEDIR);
				if (GlobalesApplicationKnz == - 99)
				{
					ProjectData.EndApp();
				}
				// The short date check, like the printer check, is skipped in fast start.
				if (! AppObj.Schnellstart)
				{
					System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
					if (!Functions.CheckSystemDateFormat())
					{
						FehlerFunktionen.FehlerAuswertung(AppObj.User, null, FehlerFunktionen.ADErrorType.criticalErr, "Das \"kurze\" Systemdatum hat nicht das benötigte Format (TT.MM.JJJJ).\r\n\r\nBitte korrigieren Sie dies in den Länder- bzw. Regionaleinstellungen (Windows Systemsteuerung).\r\nDas Programm wrid beeendet", FehlerFunktionen.ADErrButtonStyle.OKonly);
						ProjectData.EndApp();
					}
				}
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
				// Builds the processing date as day.month.year with padding; day 5 and month 3
				// give "05.03." followed by the four-digit year.
				AppObj.SetzeVerarbeitungsdatum(Strings.Format(DateAndTime.Today.Day, "00") + "." + 
					Strings.Format(DateAndTime.Today.Month, "00") + "." + 
					Strings.Format(DateAndTime.Today.Year, "0000"));
				System.Windows.Forms.Application.EnableVisualStyles();
				
				var Einstellungen = new ReminderEinstellungen();
				// When the settings cannot be read, the else branch ends the application.
				if (Einstellungen.Lesen())
				{
					if (Einstellungen.Supportmodus)
					{
						Interaction.MsgBox("Supportmodus aktiv");
					}
					AppObj.User = Einstellungen.LoginName.ToUpper();
					AppObj.PasswordHW = Einstellungen.LoginPwd;
					AppObj.ServernameHW = Einstellungen.Server;
					AppObj.DBName = Einstellungen.Database;
					_MyServer = Einstellungen.Server;
					_myPassword = Einstellungen.LoginPwd;
					_MyUser = Einstellungen.LoginName.ToUpper();
					
					System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
					AppObj.SQLPassword = _AdiPwd;
					AppObj.SQLUser = _AdiUsr;
					
					Functions.BenutzermanagerObj = AppObjekte.Benutzer;
					AppObjekte.Benutzer.MitWindowsLogin = true;
					
					// Late-bound call with copy-back: the user manager may rewrite user and
					// password, which are written back into AppObj; the third argument is passed
					// by value.
					bool[] CopyBack = new bool[] {true, true, false};
					object[] Args = new object[] {AppObj.User, AppObj.PasswordHW, true};
					var Ergebnis = NewLateBinding.LateGet(Functions.BenutzermanagerObj, null, "PruefeBenutzerUndKennwort", 
						Args, null, null, CopyBack);
					if (CopyBack[0]) AppObj.User = Conversions.ToString(Args[0]);
					if (CopyBack[1]) AppObj.PasswordHW = Conversions.ToString(Args[1]);
					// A result equal to false means the login was rejected, and the application
					// ends.
					if (Operators.ConditionalCompareObjectEqual(Ergebnis, false, false))
					{
						FehlerFunktionen.FehlerAuswertung("", null, FehlerFunktionen.ADErrorType.Benutzerinformation, "Logindaten sind nicht richtig", FehlerFunktionen.ADErrButtonStyle.OKonly);
						ProjectData.EndApp();
					}
					// Replaces the entered password with the stored decoded password for that
					// user.
					AppObj.PasswordHW = AppObjekte.Benutzer.get_KennwortDecodiert(AppObj.User);
					// From here on the backup connection uses the SQL account rather than the
					// user's login.
					_MyUser = AppObj.SQLUser;
					_myPassword = AppObj.SQLPassword;
					
					if (! (new BackUp().Init(_MyServer, _MyUser, _myPassword, null, false, true)))
					{
						FehlerFunktionen.FehlerAuswertung("", null, FehlerFunktionen.ADErrorType.Benutzerinformation, "Logindaten sind nicht richtig", FehlerFunktionen.ADErrButtonStyle.OKonly);
						ProjectData.EndApp();
					}
					
					// Fast start and the Heimarbeitsplatz flag become MitSchnellstart and
					// MitFernPlatz; an empty directory ends the application.
					AppObj.ReportDBTemplateDir = GetTemplateDB(AppObj.Schnellstart, AppObj.Heimarbeitsplatz);
					if (string.IsNullOrEmpty(AppObj.ReportDBTemplateDir))
					{
						ProjectData.EndApp();
					}
					ServicePath = AppObj.EXEDIR;
					
					
					System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
					System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
					
					// Skins are registered before Terminerinnerung is created, so its forms can
					// use them.
					DevExpress.UserSkins.BonusSkins.Register();
                    SkinManager.Default.RegisterAssembly(typeof(DevExpress.UserSkins.Dorrinex.StandardSkin).Assembly);
                    SkinManager.EnableFormSkins();
					System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
					System.Windows.Forms.Application.DoEvents();
					
					// Assigning through the property subscribes DorrinexBeenden before Start runs,
					// so an exit request raised during Start is already handled.
					_TerminReminder = new Terminerinnerung();
					// A false result from Start ends the application before the message loop
					// begins.
					if (! _TerminReminder.Start(true))
					{
						ProjectData.EndApp();
					}
					// The message loop runs without a main form. It ends only through
					// Application.Exit, either from the DorrinexBeenden handler or from a critical
					// error in the exception handlers.
					System.Windows.Forms.Application.Run();
				}
				else
				{
					ProjectData.EndApp();
				}
				
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				// Any failure during startup is reported as critical; Main then returns, and no
				// message loop runs.
				FehlerFunktionen.FehlerAuswertung("", ex, FehlerFunktionen.ADErrorType.criticalErr, "", FehlerFunktionen.ADErrButtonStyle.OKonly, true);
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
				ProjectData.ClearProjectError();
			}
		}



		/// <summary>
		/// Exceptions escaping on any thread arrive here; only when FehlerFunktionen marks the
		/// error critical is the abort text shown and the message loop ended.
		/// </summary>
		public static void UnhandledException(object sender, UnhandledExceptionEventArgs e)
		{
			Exception ex = (Exception) e.ExceptionObject;
			if (FehlerFunktionen.KritischerFehler)
			{
				FehlerFunktionen.FehlerAuswertung("", ex, FehlerFunktionen.ADErrorType.criticalFailure, "Das Programm wird abgebrochen", FehlerFunktionen.ADErrButtonStyle.OKonly, true, false, "", "", "", "", "", default(FehlerFunktionen.ADAcceptButton), default(FehlerFunktionen.ADCancelButton), true);
				System.Windows.Forms.Application.Exit();
			}
			else
			{
				FehlerFunktionen.FehlerAuswertung("", ex, FehlerFunktionen.ADErrorType.criticalFailure, "", FehlerFunktionen.ADErrButtonStyle.OKonly, true);
			}
		}
		
		/// <summary>
		/// UI-thread exceptions from the message loop arrive here; because a handler is attached,
		/// Windows Forms keeps the loop running unless the critical branch calls Exit.
		/// </summary>
		static void ThreadException(object sender, System.Threading.ThreadExceptionEventArgs e)
		{
			if (FehlerFunktionen.KritischerFehler)
			{
				FehlerFunktionen.FehlerAuswertung("", e.Exception, FehlerFunktionen.ADErrorType.criticalFailure, "Das Programm wird abgebrochen", FehlerFunktionen.ADErrButtonStyle.OKonly, true, false, "", "", "", "", "", default(FehlerFunktionen.ADAcceptButton), default(FehlerFunktionen.ADCancelButton), true);
				System.Windows.Forms.Application.Exit();
			}
			else
			{
				FehlerFunktionen.FehlerAuswertung("", e.Exception, FehlerFunktionen.ADErrorType.criticalFailure, "", FehlerFunktionen.ADErrButtonStyle.OKonly, true);
			}
		}
		
		/// <summary>
		/// Disposes the reminder, then clears the property so its setter detaches this handler, and
		/// finally ends Application.Run in Main. If Dispose throws, Exit is not reached and the
		/// error is reported instead.
		/// </summary>
		static void _TerminReminder_DorrinexBeenden(object sender, EventArgs e)
		{
			try
			{
				_TerminReminder.Dispose();
				_TerminReminder = null;
				System.Windows.Forms.Application.Exit();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				FehlerFunktionen.FehlerAuswertung("", ex, FehlerFunktionen.ADErrorType.criticalErr, "", FehlerFunktionen.ADErrButtonStyle.OKonly, true);
				ProjectData.ClearProjectError();
			}
		}
		
	}
}
