using System;
using System.Diagnostics;
using System.IO;
using System.Text;

namespace TerminReminder.Tests
{
	/// <summary>
	/// A copy of the program folder (with its own HOME, so VB settings stay apart) in which a test
	/// runs its scenarios as child processes, one after the other.
	/// </summary>
	public sealed class Programmordner : IDisposable
	{
		public readonly string Ordner = Path.Combine(Path.GetTempPath(), "dorrinex-" + Guid.NewGuid().ToString("N"));

		public Programmordner()
		{
			var quelle = AppDomain.CurrentDomain.BaseDirectory;
			foreach (var datei in Directory.GetFiles(quelle, "*", SearchOption.AllDirectories))
			{
				var ziel = Path.Combine(Ordner, datei.Substring(quelle.Length).TrimStart(Path.DirectorySeparatorChar));
				Directory.CreateDirectory(Path.GetDirectoryName(ziel));
				File.Copy(datei, ziel);
			}
			Directory.CreateDirectory(Path.Combine(Ordner, "home"));
		}

		/// <summary>Runs the scenario in a child process; umgebung: "NAME=Wert" to set for it.</summary>
		public Ergebnis Lauf(Action szenario, params string[] umgebung)
		{
			var psi = new ProcessStartInfo("mono", "\"" + Path.Combine(Ordner, "TerminReminder.Tests.exe") + "\" " +
				szenario.Method.DeclaringType.FullName + "." + szenario.Method.Name)
			{
				UseShellExecute = false, RedirectStandardOutput = true, StandardOutputEncoding = Encoding.UTF8,
				RedirectStandardError = true, WorkingDirectory = Ordner
			};
			psi.EnvironmentVariables["HOME"] = Path.Combine(Ordner, "home");
			psi.EnvironmentVariables["LANG"] = "de_DE.UTF-8";
			psi.EnvironmentVariables["MONO_IOMAP"] = "all";
			foreach (var u in umgebung)
				psi.EnvironmentVariables[u.Substring(0, u.IndexOf('='))] = u.Substring(u.IndexOf('=') + 1);
			using (var p = Process.Start(psi))
			{
				var ausgabe = p.StandardOutput.ReadToEndAsync();
				var fehler = p.StandardError.ReadToEndAsync();
				if (!p.WaitForExit(60000)) p.Kill();
				p.WaitForExit();
				return new Ergebnis { Code = p.ExitCode, Ausgabe = ausgabe.Result + fehler.Result };
			}
		}

		public class Ergebnis
		{
			public int Code;
			public string Ausgabe;

			/// <summary>True when the scenario ran to its end (not ended by the program's EndApp).</summary>
			public bool BisZumEnde => Ausgabe.Contains("SZENARIO-ENDE");
		}

		public void Dispose() => Directory.Delete(Ordner, true);
	}
}
