Imports System.Net
Imports System.Net.Sockets
Imports Nova.ApplicationUpdate

Namespace ApplicationUpdate

    ''' <summary>The updater's tests run after the others: its wizard opens a display connection of its own, which fails while other tests open theirs.</summary>
    <CollectionDefinition("ApplicationUpdate", DisableParallelization:=True)>
    Public Class ApplicationUpdateCollection
    End Class

    ''' <summary>
    ''' A temporary application folder (App.exe, a.txt, sub/b.txt written at OldTime) and the update
    ''' service stand-in on a free loopback port, serving application "demo" with newer a.txt and
    ''' sub/b.txt (NewTime).
    ''' </summary>
    Friend NotInheritable Class UpdateScene
        Implements IDisposable

        Public Shared ReadOnly OldTime As New Date(2024, 1, 1, 10, 0, 0)
        Public Shared ReadOnly NewTime As New Date(2025, 6, 1, 12, 0, 0)

        Public ReadOnly Root As String = IO.Path.Combine(IO.Path.GetTempPath(), "upd006_" & Guid.NewGuid().ToString("N"))
        Public ReadOnly AppDir As String = IO.Path.Combine(Root, "app")
        Public ReadOnly Server As UpdateService.UpdateServer
        Public ReadOnly Url As String

        Public Sub New(Optional zipPassword As String = Nothing)
            IO.Directory.CreateDirectory(AppDir)
            IO.File.Copy(GetType(Context).Assembly.Location, IO.Path.Combine(AppDir, "App.exe"))
            Put(AppDir, "a.txt", "old a", OldTime)
            Put(AppDir, "sub/b.txt", "old b", OldTime)
            Dim served = IO.Path.Combine(Root, "srv", "demo")
            Put(served, "a.txt", "new a", NewTime)
            Put(served, "sub/b.txt", "new b", NewTime)

            Dim probe As New TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            Server = New UpdateService.UpdateServer(IO.Path.Combine(Root, "srv"), zipPassword)
            Server.Start(port)
            Url = $"http://127.0.0.1:{port}/update.aspx?app=demo"
        End Sub

        Public Shared Sub Put(dir As String, name As String, text As String, time As Date)
            Dim path = IO.Path.Combine(dir, name)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            IO.File.WriteAllText(path, text)
            IO.File.SetLastWriteTime(path, time)
        End Sub

        ''' <summary>The updater's context as its command line gives it.</summary>
        Public Function StartContext(Optional zipPassword As String = "") As Context
            Return Context.FromString($"APP='{IO.Path.Combine(AppDir, "App.exe")}' HOMEDIRECTORY='{AppDir}' ADDRESS='{Url}' ZIPPASSWORD='{zipPassword}' LCID='1033'")
        End Function

        Public Function Text(name As String) As String
            Return IO.File.ReadAllText(IO.Path.Combine(AppDir, name))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Server.Dispose()
            For Each d In IO.Directory.GetDirectories(Root, "*", IO.SearchOption.AllDirectories)
                IO.File.SetAttributes(d, IO.FileAttributes.Directory)
            Next
            IO.Directory.Delete(Root, True)
        End Sub
    End Class

End Namespace
