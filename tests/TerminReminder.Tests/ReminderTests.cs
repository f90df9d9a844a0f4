/*
 * Tests run each scenario in a child process inside a fresh copy of the program folder and check
 * only the lines the child logs. A test builds a Programmordner and calls Lauf with one of the
 * static scenario methods below. Each scenario first applies its TEST_ parameters through
 * Vorbereiten and registers a tray action or a window handler, then starts the program. The test
 * then asserts on the logged FENSTER, TRAY and summary lines, and on the exit code. Runs in one
 * folder share its files and its HOME, so a later run sees what an earlier one stored.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using DevExpress.Skins;
using Dorrinex.Base.Com.Allgemein.ApplicationObjects;
using Dorrinex.Base.HW.Allgemein.Fehlerverwaltung;
using Dorrinex.Framework.Base;
using Microsoft.VisualBasic;
using Xunit;
using static TerminReminder.Tests.Kind;

namespace TerminReminder.Tests
{
	/// <summary>001 TerminReminder: start on the stored settings, the end, refusals, report folder, errors.</summary>
	public class ReminderTests
	{
		/// <summary>
		/// Application name under which the setting DBPfad is read back by Gespeichert.
		/// </summary>
		const string cApp = "ADHandwerk 2000";

		#region "Scenarios (child process)"

		/// <summary>
		/// The input of a scenario: TEST_INI "Name=Wert|..." replaces those lines of
		/// Terminerinnerung.ini ("KEINE" deletes it), TEST_SQLPASSWORT the database's SQL login,
		/// TEST_TEMPLATEDB the stored report folder, TEST_WAHL the folder chosen in the folder dialog
		/// ("ABBRECHEN" cancels it), TEST_FERN=1 makes this a remote workstation. The folder Nur
		/// holds only BerichtellOrg\Standard.Bel.
		/// </summary>
		static void Vorbereiten()
		{
			var ini = Path.Combine(Ordner, "Terminerinnerung.ini");
			if (Parameter("INI") == "KEINE") File.Delete(ini);
			else if (Parameter("INI") != null)
			{
				// Keys are the text before the first '='; a repeated name in TEST_INI makes
				// ToDictionary throw. Only lines already in the file are replaced, so a name the
				// file lacks is never added. Example: "LoginName=admin|Supportmodus=1" swaps
				// exactly those two lines.
				var neu = Parameter("INI").Split('|').ToDictionary(z => z.Split('=')[0]);
				File.WriteAllLines(ini, File.ReadAllLines(ini).Select(z => neu.TryGetValue(z.Split('=')[0], out var n) ? n : z));
			}
			if (Parameter("SQLPASSWORT") != null) Datenbank(db => db.Element("SqlLogin").SetAttributeValue("Passwort", Parameter("SQLPASSWORT")));
			if (Parameter("TEMPLATEDB") != null) Datenbank(db => TemplateDB(db).Value = Parameter("TEMPLATEDB"));
			// Created on every run, so the choice "Nur" always finds a folder holding only
			// BerichtellOrg\Standard.Bel.
			Directory.CreateDirectory(Path.Combine(Ordner, "Nur", "BerichtellOrg"));
			File.WriteAllText(Path.Combine(Ordner, "Nur", "BerichtellOrg", "Standard.Bel"), "");
			var wahl = Parameter("WAHL");
			// Registered before Start, so the folder dialog is answered when it appears; the
			// chosen folder is relative to the program folder.
			if (wahl != null) Bei("Browse For Folder", f => Ordnerwahl(f, wahl == "ABBRECHEN" ? null : Path.Combine(Ordner, wahl)));
			// Creates the application object before the program starts, so the program finds
			// Heimarbeitsplatz already set.
			if (Parameter("FERN") == "1")
			{
				ApplicationFactory.Create<AppOjects>();
				((AppOjects)ApplicationFactory.Application).Appobj.Heimarbeitsplatz = true;
			}
		}

		/// <summary>
		/// First throws when the database has no TemplateDB option.
		/// </summary>
		static XElement TemplateDB(XElement db) => db.Elements("Benutzeroption").First(o => (string)o.Attribute("Bezeichnung") == "TemplateDB");

		/// <summary>Logs "LAEUFT NOCH" and ends the child when the program still runs after 4 s.</summary>
		static void Wachhund()
		{
			// A Windows Forms timer ticks on the message loop, so it fires only while the program
			// still runs its loop. Schluss then ends the child with code 0.
			var uhr = new Timer { Interval = 4000 };
			uhr.Tick += (s, e) =>
			{
				Melde("LAEUFT NOCH");
				Schluss();
			};
			uhr.Start();
		}

		public static void Starten()
		{
			Vorbereiten();
			// Runs once the tray icon exists. It logs the login, report folder, skins and end
			// handlers, then ends the child with the program still running.
			ImTray(icon =>
			{
				var app = ((AppOjects)ApplicationFactory.Application).Appobj;
				Melde($"ANGEMELDET {app.User} {app.PasswordHW} {app.SQLUser} {app.ServernameHW} {app.DBName}");
				Melde($"BERICHTE '{app.ReportDBTemplateDir}'");
				Melde("SKINS " + string.Join(",", SkinManager.Default.Skins.Select(s => s.SkinName)));
				// Reading the invocation list shows how many handlers are attached to the end
				// event.
				var handler = (Delegate)Privat(Erinnerung(), "DorrinexBeendenEvent");
				Melde("HANDLER " + string.Join(",", handler.GetInvocationList().Select(d => d.Method.Name)));
				Schluss();
			});
			Start();
		}

		/// <summary>Logs the report folder kept in the registry setting DBPfad and in the database.</summary>
		public static void Gespeichert() => Datenbank(db =>
			Melde($"DBPFAD '{Interaction.GetSetting(cApp, "STANDARD", "DBPfad", "(keiner)")}' OPTION '{TemplateDB(db).Value}'"));

		public static void Beenden()
		{
			// Captured in the tray action, because after the end the program's field no longer
			// points to the reminder.
			object erinnerung = null;
			ImTray(icon =>
			{
				erinnerung = Erinnerung();
				// Armed before the click, so a program that keeps running logs LAEUFT NOCH instead
				// of hanging the test.
				Wachhund();
				TrayKlick(icon, "Beenden");
			});
			Start();
			// Runs only after the program's Main returns and shows whether the end cleared the
			// field, the tray icon and the handler.
			Melde($"BEENDET Feld {Erinnerung() ?? "null"} Tray {Privat(erinnerung, "_tray") ?? "null"} Handler {Privat(erinnerung, "DorrinexBeendenEvent") ?? "null"}");
		}

		/// <summary>TEST_HANDLER: the handler an error reaches; TEST_KRITISCH=1: a critical error was flagged before.</summary>
		public static void Fehler()
		{
			ImTray(icon =>
			{
				// Set before the error, so the handler sees whether a critical error was already
				// flagged.
				FehlerFunktionen.KritischerFehler = Parameter("KRITISCH") == "1";
				Wachhund();
				var fehler = new InvalidOperationException("Testfehler");
				if (Parameter("HANDLER") == "UnhandledException")
					Reminder.GetMethod("UnhandledException").Invoke(null, new object[] { null, new UnhandledExceptionEventArgs(fehler, false) });
				else
				{
					// A real error on the UI thread: thrown while the message loop paints a window.
					var fenster = new Form { Text = "Testfenster" };
					// Throws only on the first paint; clearing fehler first keeps later repaints
					// from throwing again.
					fenster.Paint += (s, e) =>
					{
						if (fehler == null) return;
						var f = fehler;
						fehler = null;
						throw f;
					};
					fenster.Show();
				}
			});
			Start();
		}

		#endregion

		[Theory]
		[InlineData("Supportmodus=0", false)]
		[InlineData("LoginName=admin|Supportmodus=1", true)]
		public void Start_mit_gespeicherten_Einstellungen_zeigt_die_Terminerinnerung(string ini, bool supportmodus)
		{
			using (var p = new Programmordner())
			{
				var r = p.Lauf(Starten, "TEST_INI=" + ini);
				Assert.Equal(supportmodus, r.Ausgabe.Contains("Supportmodus aktiv"));
				Assert.DoesNotContain("FENSTER Terminerinnerung Handwerk 2012", r.Ausgabe);
				Assert.Contains("TRAY Terminerinnerung ADMIN sichtbar True", r.Ausgabe);
				Assert.Contains("ANGEMELDET ADMIN geheim appuser (local) HW", r.Ausgabe);
				Assert.Contains(@"BERICHTE '.\Daten\Berichte'", r.Ausgabe);
				Assert.Contains("SKINS Standard,Office Blau,Office Grau,Office Schwarz,Karo,Sommer,Dorrinex", r.Ausgabe);
				// The trailing newline makes the check fail if any further handler follows in the
				// list.
				Assert.Contains("HANDLER _TerminReminder_DorrinexBeenden" + Environment.NewLine, r.Ausgabe);
			}
		}

		[Fact]
		public void Beenden_im_Tray_beendet_das_Programm()
		{
			using (var p = new Programmordner())
			{
				var r = p.Lauf(Beenden);
				// Null for the field, tray and handler shows the end released all three; code 0
				// and no LAEUFT NOCH show the process ended by itself.
				Assert.Contains("BEENDET Feld null Tray null Handler null", r.Ausgabe);
				Assert.DoesNotContain("LAEUFT NOCH", r.Ausgabe);
				Assert.Equal(0, r.Code);
			}
		}

		[Theory]
		[InlineData("TEST_INI=KEINE", null)]
		[InlineData("TEST_INI=LoginPwd=falsch", "Logindaten sind nicht richtig")]
		[InlineData("TEST_SQLPASSWORT=falsch", "Logindaten sind nicht richtig")]
		[InlineData("CUPS_SERVER=/nonexistent", "Es ist kein Drucker installiert, bitte installieren Sie einen Drucker!")]
		[InlineData("LANG=en_US.UTF-8", "Das \"kurze\" Systemdatum hat nicht das benötigte Format (TT.MM.JJJJ).")]
		public void Abweisung_beendet_das_Programm_mit_ihrer_Meldung(string umgebung, string meldung)
		{
			using (var p = new Programmordner())
			{
				var r = p.Lauf(Starten, umgebung);
				// Without the ini file the program ends without showing any window.
				if (meldung == null) Assert.DoesNotContain("FENSTER", r.Ausgabe);
				else Assert.Contains("FENSTER Terminerinnerung Handwerk 2012: " + meldung, r.Ausgabe);
				// Each refusal must end the program before the tray icon appears and without an
				// error.
				Assert.DoesNotContain("TRAY", r.Ausgabe);
				Assert.DoesNotContain("FEHLER", r.Ausgabe);
				Assert.Equal(0, r.Code);
			}
		}

		[Theory]
		[InlineData(@".\Daten\Berichte\REPHW.ADP", null, null, null, @"BERICHTE '.\Daten\Berichte'", @"DBPFAD '.\Daten\Berichte' OPTION '.\Daten\Berichte'")]
		[InlineData(@".\Daten", "Daten/Berichte", null, null, @"BERICHTE '~/Daten/Berichte\'", @"DBPFAD '~/Daten/Berichte\' OPTION '~/Daten/Berichte\'")]
		[InlineData(@".\Daten", "Nur", null, null, @"BERICHTE '~/Nur\'", @"DBPFAD '~/Nur\' OPTION '~/Nur\'")]
		[InlineData(null, "Daten/Berichte", "1", null, @"BERICHTE '~/Daten/Berichte\'", @"DBPFAD '(keiner)' OPTION '.\Daten\Berichte'")]
		[InlineData(@".\Daten", "Daten", null, "Es existiert kein Berichtsverzeichnis im Verzeichnis: ~/Daten", null, @"DBPFAD '~/Daten\' OPTION '.\Daten'")]
		[InlineData(@".\Daten", "ABBRECHEN", null, "Kein Berichtsverzeichnis eingegeben", null, @"DBPFAD '' OPTION '.\Daten'")]
		public void Berichtsverzeichnis_gespeichert_gewaehlt_oder_abgelehnt(string gespeichert, string wahl, string fern, string meldung, string berichte, string nachher)
		{
			using (var p = new Programmordner())
			{
				// A null argument leaves "NAME=" behind; dropping such entries keeps the variable
				// unset, so Parameter returns null. For example, fern null removes "TEST_FERN=".
				var umgebung = new[] { "TEST_TEMPLATEDB=" + gespeichert, "TEST_WAHL=" + wahl, "TEST_FERN=" + fern }.Where(u => !u.EndsWith("=")).ToArray();
				var r = p.Lauf(Starten, umgebung);
				// The missing-folder message and the folder dialog appear only in the cases that
				// give a choice.
				Assert.Equal(wahl != null, r.Ausgabe.Contains("FENSTER Terminerinnerung Handwerk 2012: Das Verzeichnis für die Berichtsdateien wurde nicht gefunden."));
				Assert.Equal(wahl != null, r.Ausgabe.Contains("FENSTER Browse For Folder"));
				// The newline anchor checks that the message is the window's whole text.
				if (meldung != null) Assert.Contains("FENSTER Terminerinnerung Handwerk 2012: " + meldung + Environment.NewLine, r.Ausgabe);
				if (berichte != null) Assert.Contains(berichte, r.Ausgabe);
				else Assert.DoesNotContain("TRAY", r.Ausgabe);
				// A second child in the same folder reads what the first run stored in the
				// registry and in the database.
				Assert.Contains(nachher, p.Lauf(Gespeichert).Ausgabe);
			}
		}

		[Theory]
		[InlineData("ThreadException", null, "Testfehler", false)]
		[InlineData("ThreadException", "1", "Das Programm wird abgebrochen", true)]
		[InlineData("UnhandledException", null, "Testfehler", false)]
		[InlineData("UnhandledException", "1", "Das Programm wird abgebrochen", true)]
		public void Fehler_wird_gemeldet_und_beendet_nur_nach_kritischem_Fehler(string handler, string kritisch, string meldung, bool beendet)
		{
			using (var p = new Programmordner())
			{
				var r = p.Lauf(Fehler, "TEST_HANDLER=" + handler, "TEST_KRITISCH=" + kritisch);
				Assert.Contains("FENSTER Terminerinnerung Handwerk 2012: " + meldung + Environment.NewLine, r.Ausgabe);
				// After a critical error the program returns and the scenario logs SZENARIO-ENDE;
				// otherwise it keeps running until the watchdog logs LAEUFT NOCH.
				Assert.Equal(beendet, r.BisZumEnde);
				Assert.Equal(!beendet, r.Ausgabe.Contains("LAEUFT NOCH"));
			}
		}
	}
}
