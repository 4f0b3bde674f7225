Imports System.IO
Imports Fensania.Setup
Imports Nova.Setup

Namespace Setup

    <Collection("Setup")>
    Public Class InstallationTests

        <Fact>
        Public Sub ProgramTaskCopiesTopFilesAndUninstallRemovesTheFolder()
            Dim inst = NewInstallation()
            Dim source = Directory.CreateDirectory(inst.InstallLocation.TrimEnd(Path.DirectorySeparatorChar) & "_src")
            Try
                File.WriteAllText(Path.Combine(source.FullName, "NORROVIO.exe"), "exe")
                File.WriteAllText(Path.Combine(source.FullName, "Nova.dll"), "dll")
                Directory.CreateDirectory(Path.Combine(source.FullName, "setup"))
                File.WriteAllText(Path.Combine(source.FullName, "setup", "FensaniaSetup.exe"), "setup")
                Dim task = inst.Items.Tasks("program")
                task.Source = source
                Dim percents As New List(Of Integer)
                AddHandler inst.Progress, Sub(s, e) percents.Add(e.Percent)

                inst.Install()

                Assert.Equal(New DirectoryInfo(inst.InstallLocation).FullName, task.Destination.FullName)
                Assert.Equal({"NORROVIO.exe", "Nova.dll"}, Directory.GetFileSystemEntries(inst.InstallLocation).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
                Assert.Equal(100, percents.Last())

                inst.UnInstall()

                Assert.False(Directory.Exists(inst.InstallLocation))
                Assert.False(inst.IsCancelled)
            Finally
                source.Delete(True)
                If Directory.Exists(inst.InstallLocation) Then Directory.Delete(inst.InstallLocation, True)
            End Try
        End Sub

        <Fact>
        Public Sub HelpLinkNamesThePdfInTheInstalledHelpFolder()
            Dim inst = NewInstallation()

            Dim help = inst.Items.Links("link_help").Reference

            Assert.Equal(Path.Combine(inst.InstallLocation, "Help"), help.DirectoryName)
            Assert.StartsWith("NORROVIO_", help.Name)
        End Sub

    End Class

End Namespace
