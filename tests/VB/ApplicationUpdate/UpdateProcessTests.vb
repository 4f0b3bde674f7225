Imports System.Threading
Imports System.Windows.Forms
Imports Nova.ApplicationUpdate

Namespace ApplicationUpdate

    <Collection("ApplicationUpdate")>
    Public Class UpdateProcessTests

        <Fact>
        Public Sub StepThreeDownloadsUnzipsBacksUpAndReplacesTheFiles()
            Using scene As New UpdateScene("pw")
                Dim oldContext = SynchronizationContext.Current
                ' As in the updater (Application.Run): posted work runs on the thread of the windows.
                SynchronizationContext.SetSynchronizationContext(New ThisThreadContext())
                Try
                    Global.Nova.ApplicationUpdate.Main.gApp = New Global.Nova.ApplicationUpdate.Application(scene.StartContext("pw"))
                    Dim app = Global.Nova.ApplicationUpdate.Application.Current()
                    ' What step 1's Next button does, then step 2's Update button.
                    app.RequestSetting()
                    app.FileList = New Model.FileListWebReader(app.Context).Read()
                    Assert.Equal(2, app.FileList.Count)
                    app.Wizard.GoToStep(3)

                    Dim until = Date.Now.AddSeconds(30)
                    While app.Wizard.CurrentStepIndex <> 4 AndAlso Date.Now < until
                        System.Windows.Forms.Application.DoEvents()
                        Thread.Sleep(10)
                    End While
                    Assert.Equal(4, app.Wizard.CurrentStepIndex)

                    Assert.Equal("new a", scene.Text("a.txt"))
                    Assert.Equal("new b", scene.Text("sub/b.txt"))
                    Assert.Equal(UpdateScene.NewTime, IO.File.GetLastWriteTime(IO.Path.Combine(scene.AppDir, "a.txt")))
                    Assert.Equal("old a", scene.Text("OLD_VERSION/a.txt"))
                    Assert.Equal("old b", scene.Text("OLD_VERSION/sub/b.txt"))
                    Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(scene.AppDir, "Temp"), "*", IO.SearchOption.AllDirectories))
                    Assert.Contains("File [sub/b.txt]: installed", app.Report)
                    Assert.Equal({"event GetSettings", "list 2", "event DownloadBegin", "file a.txt zip", "file sub/b.txt zip", "event DownloadComplete", "event UnzipComplete", "event UpdateComplete"},
                                 scene.Server.Log.Select(Function(l) If(l.StartsWith("event "), l.Substring(0, l.LastIndexOf(" "c)), l)).ToArray())
                Finally
                    If Global.Nova.ApplicationUpdate.Main.gApp IsNot Nothing Then
                        ' Hidden, not closed: closing a step window ends the whole Windows Forms application.
                        For Each s As Global.Nova.ApplicationUpdate.Wizard.WizardStep In Global.Nova.ApplicationUpdate.Main.gApp.Wizard.Steps
                            s.Window.Hide()
                        Next
                    End If
                    Global.Nova.ApplicationUpdate.Main.gApp = Nothing
                    SynchronizationContext.SetSynchronizationContext(oldContext)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Hands posted work to this thread's message queue. Mono's WindowsFormsSynchronizationContext
        ''' serves only the thread that made the first one, which need not be this test's.
        ''' </summary>
        Private NotInheritable Class ThisThreadContext
            Inherits SynchronizationContext
            Private ReadOnly _queue As New Control()

            Public Sub New()
                _queue.CreateControl()
            End Sub

            Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
                _queue.BeginInvoke(d, state)
            End Sub

            Public Overrides Sub Send(d As SendOrPostCallback, state As Object)
                _queue.Invoke(d, state)
            End Sub
        End Class

    End Class

End Namespace
