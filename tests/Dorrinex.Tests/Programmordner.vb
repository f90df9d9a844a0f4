Imports System.IO

''' <summary>
''' A copy of the program folder (with its own HOME, so VB settings stay apart) in which a test
''' runs its scenarios as child processes, one after the other.
''' </summary>
Public Class Programmordner
    Implements IDisposable

    Public ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "dorrinex-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Dim quelle = AppDomain.CurrentDomain.BaseDirectory
        For Each datei In Directory.GetFiles(quelle, "*", SearchOption.AllDirectories)
            Dim ziel = Path.Combine(Ordner, datei.Substring(quelle.Length).TrimStart(Path.DirectorySeparatorChar))
            Directory.CreateDirectory(Path.GetDirectoryName(ziel))
            File.Copy(datei, ziel)
        Next
        Directory.CreateDirectory(Path.Combine(Ordner, "home"))
    End Sub

    ''' <summary>Runs the scenario in a child process; umgebung: "NAME=Wert" to set for it. Its output has vbLf line ends.</summary>
    Public Function Lauf(szenario As Action, ParamArray umgebung As String()) As Ergebnis
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Ordner, "Dorrinex.Tests.exe") & """ " &
                                        szenario.Method.DeclaringType.FullName & "." & szenario.Method.Name) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8, .RedirectStandardError = True, .WorkingDirectory = Ordner}
        psi.EnvironmentVariables("HOME") = Path.Combine(Ordner, "home")
        psi.EnvironmentVariables("LANG") = "de_DE.UTF-8"
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        For Each u In umgebung
            psi.EnvironmentVariables(u.Substring(0, u.IndexOf("="c))) = u.Substring(u.IndexOf("="c) + 1)
        Next
        Using p = Process.Start(psi)
            Dim ausgabe = p.StandardOutput.ReadToEndAsync()
            Dim fehler = p.StandardError.ReadToEndAsync()
            If Not p.WaitForExit(90000) Then p.Kill()
            p.WaitForExit()
            Threading.Tasks.Task.WaitAll({ausgabe, fehler}, 5000)
            Return New Ergebnis With {.Code = p.ExitCode, .Ausgabe = (If(ausgabe.IsCompleted, ausgabe.Result, "") & If(fehler.IsCompleted, fehler.Result, "")).Replace(vbCr, "")}
        End Using
    End Function

    Public Class Ergebnis
        Public Code As Integer
        Public Ausgabe As String

        ''' <summary>True when the scenario ran to its end (not ended by the program's End).</summary>
        Public ReadOnly Property BisZumEnde As Boolean
            Get
                Return Ausgabe.Contains("SZENARIO-ENDE")
            End Get
        End Property
    End Class

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Ordner, True)
    End Sub

End Class
