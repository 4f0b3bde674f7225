Imports System.IO
Imports System.Web.Hosting

Namespace NovaWeb
    ''' <summary>
    ''' The example web application (015_NovaWeb/example) hosted by ASP.NET in an AppDomain of its
    ''' own: a copy of its folder with its web.config, the test's assemblies in bin and an SQLite
    ''' file made from App_Data/NovaWeb.sql through Nova's DataFactory.
    ''' </summary>
    Public NotInheritable Class WebDomain
        Implements IDisposable

        Public ReadOnly Property Root As String
        Public ReadOnly Property Remote As WebRemote

        Public Sub New()
            Dim example = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../015_NovaWeb/example"))
            Root = Path.Combine(Path.GetTempPath(), "novaweb-" & Guid.NewGuid().ToString("N"))
            For Each folder In {"", "files", "images", "App_Data"}
                Directory.CreateDirectory(Path.Combine(Root, folder))
                For Each f In Directory.GetFiles(Path.Combine(example, folder))
                    If Not f.EndsWith(".db") Then File.Copy(f, Path.Combine(Root, folder, Path.GetFileName(f)))
                Next
            Next
            Dim df As New Global.Nova.Utility.DataFactory("Provider=Mono.Data.Sqlite;Data Source=" & Path.Combine(Root, "App_Data", "NovaWeb.db"))
            df.Connection.Open()
            df.Executer(File.ReadAllText(Path.Combine(Root, "App_Data", "NovaWeb.sql"))).NonQuery()
            df.Connection.Close()

            ' ASP.NET loads the host type from the application's bin folder.
            Directory.CreateDirectory(Path.Combine(Root, "bin"))
            For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
                File.Copy(f, Path.Combine(Root, "bin", Path.GetFileName(f)))
            Next
            Remote = DirectCast(ApplicationHost.CreateApplicationHost(GetType(WebRemote), "/", Root), WebRemote)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Directory.Delete(Root, True)
        End Sub
    End Class
End Namespace
