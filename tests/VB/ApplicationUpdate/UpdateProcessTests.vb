Imports System.Threading
Imports Nova.ApplicationUpdate

Namespace ApplicationUpdate

    <Collection("ApplicationUpdate")>
    Public Class UpdateProcessTests

        <Fact>
        Public Sub UpdateProcessDownloadsUnzipsBacksUpAndReplacesTheFiles()
            Using scene As New UpdateScene("pw")
                Global.Nova.ApplicationUpdate.Main.gApp = New Global.Nova.ApplicationUpdate.Application(scene.StartContext("pw"))
                Try
                    Dim app = Global.Nova.ApplicationUpdate.Application.Current()
                    ' What step 1's Next button does, then step 3 with the phases chained as its handlers chain them.
                    app.RequestSetting()
                    app.FileList = New Model.FileListWebReader(app.Context).Read()
                    Dim done As New ManualResetEventSlim()
                    Dim process As New UpdateProcess(app.FileList)
                    AddHandler process.DownloadsFinished, Sub() process.Zips.Execute()
                    AddHandler process.ZipsFinished, Sub() process.Installations.Execute()
                    AddHandler process.InstallationsFinished, Sub() done.Set()
                    app.DoRequest("DownloadBegin")
                    process.Downloads.Execute()
                    Assert.True(done.Wait(TimeSpan.FromSeconds(60)), "update not finished")

                    Assert.Equal("new a", scene.Text("a.txt"))
                    Assert.Equal("new b", scene.Text("sub/b.txt"))
                    Assert.Equal(UpdateScene.NewTime, IO.File.GetLastWriteTime(IO.Path.Combine(scene.AppDir, "a.txt")))
                    Assert.Equal("old a", scene.Text("OLD_VERSION/a.txt"))
                    Assert.Equal("old b", scene.Text("OLD_VERSION/sub/b.txt"))
                    Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(scene.AppDir, "Temp"), "*", IO.SearchOption.AllDirectories))
                    Assert.Contains("File [sub/b.txt]: installed", process.Report)
                    Assert.Equal({"event GetSettings", "list 2", "event DownloadBegin", "file a.txt zip", "file sub/b.txt zip"},
                                 scene.Server.Log.Select(Function(l) If(l.StartsWith("event "), l.Substring(0, l.LastIndexOf(" "c)), l)).ToArray())
                Finally
                    Global.Nova.ApplicationUpdate.Main.gApp = Nothing
                End Try
            End Using
        End Sub

    End Class

End Namespace
