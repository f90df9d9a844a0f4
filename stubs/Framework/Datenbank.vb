' Stand-in for the database server (SQL Server) that the maker's framework talks to: each
' database is one plain XML file <Datenbank>.xml in the folder Daten of the program folder.
' Only this machine counts as a server: "(local)", "localhost", "." or the machine's name.
Imports System.IO
Imports System.Xml.Linq
Imports Dorrinex.Framework.Base

Namespace Dorrinex.StandIn

    Friend Module Datenbank

        ''' <summary>The program folder: where the programs, the stand-ins and Daten lie.</summary>
        Public Function ProgrammOrdner() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        End Function

        Public Function IstDieserRechner(server As String) As Boolean
            Dim s As String = If(server, "").Trim()
            Return s = "(local)" OrElse s = "." OrElse s.Equals("localhost", StringComparison.OrdinalIgnoreCase) _
                OrElse s.Equals(Environment.MachineName, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function Datei(name As String) As String
            Return Path.Combine(ProgrammOrdner(), "Daten", If(name, "").Trim() & ".xml")
        End Function

        ''' <summary>The database's content, or Nothing when the server or the database is unknown.</summary>
        Public Function Laden(server As String, name As String) As XElement
            If Not IstDieserRechner(server) OrElse If(name, "").Trim() = "" OrElse Not File.Exists(Datei(name)) Then Return Nothing
            Return XElement.Load(Datei(name))
        End Function

        Public Sub Speichern(name As String, inhalt As XElement)
            inhalt.Save(Datei(name))
        End Sub

        ''' <summary>The database the application object is logged in to.</summary>
        Public Function Aktuelle() As XElement
            Dim app = ApplicationFactory.Application.Appobj
            Return Laden(app.ServernameHW, app.DBName)
        End Function

        ''' <summary>A user of the current database (names compared without case), or Nothing.</summary>
        Public Function BenutzerDaten(user As String) As XElement
            Dim db = Aktuelle()
            If db Is Nothing Then Return Nothing
            Return db.<Benutzer>.FirstOrDefault(Function(b) String.Equals(b.@Name, If(user, "").Trim(), StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>True when the database (Nothing: none) has that SQL login.</summary>
        Public Function HatSqlLogin(db As XElement, user As String, passwort As String) As Boolean
            Return db IsNot Nothing AndAlso db.<SqlLogin>.@Benutzer = user AndAlso db.<SqlLogin>.@Passwort = passwort
        End Function

        ''' <summary>True when a database of this machine has that SQL login.</summary>
        Public Function IstSqlLogin(server As String, user As String, passwort As String) As Boolean
            If Not IstDieserRechner(server) OrElse Not Directory.Exists(Path.Combine(ProgrammOrdner(), "Daten")) Then Return False
            Return Directory.GetFiles(Path.Combine(ProgrammOrdner(), "Daten"), "*.xml").Any(Function(f) HatSqlLogin(XElement.Load(f), user, passwort))
        End Function

    End Module

End Namespace
