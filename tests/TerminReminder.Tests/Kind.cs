using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;
using Dorrinex.Base.HW.Allgemein.Fehlerverwaltung;
using Dorrinex.StandIn;

namespace TerminReminder.Tests
{
	/// <summary>
	/// The child process of a test: runs one scenario (a public static method of a test class, named
	/// in the first argument) and logs every window the program shows. Handlers registered with Bei
	/// answer the windows whose title they name; messages and plain stand-in dialogs are confirmed.
	/// </summary>
	public static class Kind
	{
		/// <summary>The program's start class (internal in 001).</summary>
		public static readonly Type Reminder = Assembly.Load("DorrinexAppTerminReminder").GetType("Dorrinex.App.TerminReminder.AufrufReminder");
		public static readonly string Ordner = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/');

		static readonly HashSet<Form> _gesehen = new HashSet<Form>();
		static readonly List<KeyValuePair<string, Action<Form>>> _handler = new List<KeyValuePair<string, Action<Form>>>();
		static Action<NotifyIcon> _imTray;
		static readonly System.Windows.Forms.Timer _uhr = new System.Windows.Forms.Timer { Interval = 50 };

		[STAThread]
		public static void Main(string[] args)
		{
			int i = args[0].LastIndexOf('.');
			Console.OutputEncoding = new UTF8Encoding(false);
			_uhr.Tick += Uhr_Tick;
			_uhr.Start();
			try
			{
				typeof(Kind).Assembly.GetType(args[0].Substring(0, i)).GetMethod(args[0].Substring(i + 1)).Invoke(null, null);
				Melde("SZENARIO-ENDE");
				Environment.Exit(0);
			}
			catch (Exception ex)
			{
				Abbruch(ex);
			}
		}

		/// <summary>Starts the program as its start command does.</summary>
		public static void Start() => Reminder.GetMethod("Main").Invoke(null, null);

		/// <summary>Logs a line, with the program folder shown as "~".</summary>
		public static void Melde(string zeile)
		{
			Console.WriteLine(zeile.Replace(Ordner, "~"));
			Console.Out.Flush();
		}

		/// <summary>Runs the action once on the next window whose title contains the text.</summary>
		public static void Bei(string titel, Action<Form> aktion) => _handler.Add(new KeyValuePair<string, Action<Form>>(titel, aktion));

		/// <summary>Runs the action once the reminder runs, on its tray icon.</summary>
		public static void ImTray(Action<NotifyIcon> aktion) => _imTray = aktion;

		/// <summary>The running reminder (AufrufReminder's field), or null.</summary>
		public static object Erinnerung() => Reminder.GetField("__TerminReminder", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);

		/// <summary>Clicks the entry of the tray icon's menu.</summary>
		public static void TrayKlick(NotifyIcon icon, string eintrag) =>
			icon.ContextMenuStrip.Items.Cast<ToolStripItem>().First(i => i.Text == eintrag).PerformClick();

		static void Uhr_Tick(object sender, EventArgs e)
		{
			try
			{
				var erinnerung = Erinnerung();
				var icon = erinnerung == null ? null : (NotifyIcon)Privat(erinnerung, "_tray");
				if (icon != null && _imTray != null)
				{
					var aktion = _imTray;
					_imTray = null;
					Melde("TRAY " + icon.Text + " sichtbar " + icon.Visible);
					Spaeter(() => aktion(icon));
				}
				foreach (var f in Application.OpenForms.Cast<Form>().ToList())
				{
					if (!f.Visible || !_gesehen.Add(f)) continue;
					Melde("FENSTER " + f.Text + ": " + Texte(f));
					var h = _handler.FirstOrDefault(x => f.Text.Contains(x.Key));
					if (h.Value != null)
					{
						_handler.Remove(h);
						Spaeter(() => h.Value(f));
					}
					else if (f.Modal && (f is Meldungsdialog || f is StandInFenster))
						((Button)f.AcceptButton).PerformClick();
					else if (f.Modal && f.GetType().Name == "MessageBoxForm")
						f.Close();
				}
			}
			catch (Exception ex)
			{
				Abbruch(ex);
			}
		}

		/// <summary>Ends the child on a scenario's or handler's error.</summary>
		static void Abbruch(Exception ex)
		{
			Melde("FEHLER: " + ex);
			Environment.Exit(1);
		}

		/// <summary>
		/// Runs the action from the message loop, after the timer's tick: Mono's timer does not tick
		/// again while its tick runs, so a dialog the action opens could not be answered from there.
		/// </summary>
		public static void Spaeter(Action aktion) => SynchronizationContext.Current.Post(z =>
		{
			try { aktion(); }
			catch (Exception ex)
			{
				Abbruch(ex);
			}
		}, null);

		/// <summary>The texts a window shows: its labels and text boxes, or a message box's text.</summary>
		static string Texte(Control f)
		{
			var meldung = f.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic);
			if (meldung != null) return (string)meldung.GetValue(f);
			return string.Join(" | ", Alle(f).Where(c => c is Label || c is TextBox).Select(c => c.Text));
		}

		static IEnumerable<Control> Alle(Control c) => c.Controls.Cast<Control>().SelectMany(k => new[] { k }.Concat(Alle(k)));

		/// <summary>Chooses the folder in Mono's folder dialog and confirms it; null: cancels it.</summary>
		public static void Ordnerwahl(Form f, string ordner)
		{
			var dialog = Privat(f, "owner");
			if (ordner != null) dialog.GetType().GetField("selectedPath", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(dialog, ordner);
			((Button)Privat(dialog, ordner == null ? "cancelButton" : "okButton")).PerformClick();
		}

		/// <summary>Ends the child here, as a user ending the process would.</summary>
		public static void Schluss()
		{
			Melde("SCHLUSS");
			Environment.Exit(0);
		}

		/// <summary>A parameter the test hands the scenario (environment variable TEST_name).</summary>
		public static string Parameter(string name) => Environment.GetEnvironmentVariable("TEST_" + name);

		/// <summary>Changes the sample database of this program folder.</summary>
		public static void Datenbank(Action<XElement> aenderung)
		{
			var datei = Path.Combine(Ordner, "Daten", "HW.xml");
			var db = XElement.Load(datei);
			aenderung(db);
			db.Save(datei);
		}

		/// <summary>The private field of an object, for what a user reaches only on screen (tray menus).</summary>
		public static object Privat(object objekt, string name) =>
			objekt.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(objekt);
	}
}
