Imports System.Threading
Imports System.Windows.Forms
Imports Nova.ApplicationUpdate

Namespace ApplicationUpdate

    <Collection("ApplicationUpdate")>
    Public Class UpdateProcessTests

        <Fact>
        Public Sub StepThreeDownloadsUnzipsBacksUpAndReplacesTheFiles()
            Using scene As New UpdateScene("pw")
                ' The wizard gets an application domain of its own, so that its windows are the first and
                ' only ones of their Windows Forms (under Mono, work posted to a window's thread is lost
                ' once other threads of the same domain have made controls, as other tests do).
                Dim domain = AppDomain.CreateDomain("updater", Nothing, AppDomain.CurrentDomain.SetupInformation)
                ' It stays loaded: unloading a domain with Windows Forms threads can stall Mono's shutdown.
                Dim runner = CType(domain.CreateInstanceAndUnwrap(GetType(WizardRunner).Assembly.FullName, GetType(WizardRunner).FullName), WizardRunner)
                Dim report = runner.Run(scene.StartContext("pw").ToString())

                Assert.Equal("new a", scene.Text("a.txt"))
                Assert.Equal("new b", scene.Text("sub/b.txt"))
                Assert.Equal(UpdateScene.NewTime, IO.File.GetLastWriteTime(IO.Path.Combine(scene.AppDir, "a.txt")))
                Assert.Equal("old a", scene.Text("OLD_VERSION/a.txt"))
                Assert.Equal("old b", scene.Text("OLD_VERSION/sub/b.txt"))
                Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(scene.AppDir, "Temp"), "*", IO.SearchOption.AllDirectories))
                Assert.Contains("File [sub/b.txt]: installed", report)
                Assert.Equal({"event GetSettings", "list 2", "event DownloadBegin", "file a.txt zip", "file sub/b.txt zip", "event DownloadComplete", "event UnzipComplete", "event UpdateComplete"},
                             scene.Server.Log.Select(Function(l) If(l.StartsWith("event "), l.Substring(0, l.LastIndexOf(" "c)), l)).ToArray())
            End Using
        End Sub

        <Fact>
        Public Sub WizardKeepsItsStepWhenAMoveFails()
            Dim windows = {New Form(), New Form()}
            Dim wiz As New Wizard.Wizard()
            For Each w In windows
                wiz.Steps.Add(New Wizard.WizardStep(w))
            Next
            wiz.GoFirst()
            wiz.GoNext()
            Assert.Throws(Of ArgumentOutOfRangeException)(Sub() wiz.GoNext())
            Assert.Equal(2, wiz.CurrentStepIndex)
            wiz.GoPrevious()
            Assert.True(windows(0).Visible)
            Assert.False(windows(1).Visible)
            ' Hidden, not closed: a step window's Dispose ends the application.
            windows(0).Hide()
        End Sub

        <Fact>
        Public Sub FileListControlShowsOnlyTheListLastSet()
            Using ctl As New FileListControl()
                Dim first = Model.FileList.FromString("a.txt;01.01.2020 10:00:00;1.0;10" & vbCr & "b.txt;01.01.2020 10:00:00;1.0;20")
                ctl.FileList = first
                ctl.FileList = Model.FileList.FromString("c.txt;02.01.2020 10:00:00;2.0;30")
                Assert.Equal({"c.txt"}, ctl.ListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
                Assert.Null(ctl(first(0)))
            End Using
        End Sub

        <Fact>
        Public Sub FileListSkipsTheEmptyLineAfterTheLastLineBreak()
            Dim list = Model.FileList.FromString("a.txt;01.01.2020 10:00:00;1.0;10" & vbCrLf)
            Assert.Equal({"a.txt"}, list.Select(Function(f) f.Name).ToArray())
        End Sub

        <Fact>
        Public Sub SelfCopyCopiesTheUpdaterAndTheListedFilesAndStartsTheCopy()
            ' A name of its own gives the copy a folder of its own; the started copy is ended by its id.
            Dim ctx = Context.FromString($"APP='/nonexistent/006/SelfCopy{Guid.NewGuid():N}.exe' LCID='1033'")
            Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "Nova.ApplicationUpdate", "MivoTro.exe", (ctx.ApplicationName & "_" & ctx.Ver).Replace(".", "_"))
            Try
                Assert.True(SelfCopy.Execute(ctx, "MivoTro.exe.config;"))
                Assert.True(IO.File.Exists(IO.Path.Combine(dir, "MivoTro.exe")))
                Assert.True(IO.File.Exists(IO.Path.Combine(dir, "MivoTro.exe.config")))
            Finally
                For Each p In Process.GetProcesses()
                    Try
                        If IO.File.ReadAllText($"/proc/{p.Id}/cmdline").Contains(dir) Then p.Kill() : p.WaitForExit(5000)
                    Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is InvalidOperationException
                    End Try
                Next
                If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
            End Try
        End Sub

        ''' <summary>Runs the wizard from step 3 to step 4 on a window thread of its own, as the updater does.</summary>
        Public NotInheritable Class WizardRunner
            Inherits MarshalByRefObject

            Public Function Run(commandLine As String) As String
                Dim report As String = Nothing
                Dim failure As Exception = Nothing
                Dim ui As New Thread(Sub()
                                         Try
                                             report = RunWizard(commandLine)
                                         Catch ex As Exception
                                             failure = ex
                                         End Try
                                     End Sub) With {.IsBackground = True}
                ui.SetApartmentState(ApartmentState.STA)
                ui.Start()
                If Not ui.Join(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("step 4 not reached")
                If failure IsNot Nothing Then Throw New Exception("wizard failed: " & failure.ToString())
                Return report
            End Function

            ''' <summary>What step 1's Next and step 2's Update buttons do; then the wizard's own way to step 4.</summary>
            Private Shared Function RunWizard(commandLine As String) As String
                SynchronizationContext.SetSynchronizationContext(New ThisThreadContext())
                Global.Nova.ApplicationUpdate.Main.gApp = New Global.Nova.ApplicationUpdate.Application(Context.FromString(commandLine))
                Dim app = Global.Nova.ApplicationUpdate.Application.Current()
                app.RequestSetting()
                app.FileList = New Model.FileListWebReader(app.Context).Read()
                app.Wizard.GoToStep(3)
                While app.Wizard.CurrentStepIndex <> 4
                    System.Windows.Forms.Application.DoEvents()
                    Thread.Sleep(10)
                End While
                Return app.Report
            End Function
        End Class

        ''' <summary>Hands posted work to this thread's message queue, as Application.Run's context does.</summary>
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
