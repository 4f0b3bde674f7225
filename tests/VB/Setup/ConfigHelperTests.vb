Imports System.IO
Imports System.Xml.Linq
Imports Fensania.Setup
Imports NORROVIO.DriveControl

Namespace Setup

    <Collection("Setup")>
    Public Class ConfigHelperTests

        Private Shared Function InstallTypeValues(file As String) As String()
            Return XDocument.Load(file).Root.Element("appAllUserSettings").Elements("add").
                Where(Function(a) a.@key = "InstallationType").Select(Function(a) a.@value).ToArray()
        End Function

        ' The installed program's config declares the section, as NORROVIO.exe.config does.
        Private Shared Sub WriteProgramConfig(folder As String)
            File.WriteAllText(Path.Combine(folder, "NORROVIO.exe.config"), "<?xml version=""1.0"" encoding=""utf-8""?><configuration><configSections>" &
                "<section name=""appAllUserSettings"" type=""System.Configuration.AppSettingsSection, System.Configuration"" allowExeDefinition=""MachineToRoamingUser"" />" &
                "</configSections></configuration>")
        End Sub

        <Fact>
        Public Sub WritesTheInstallTypeAndUpdatesItOnce()
            Dim inst = NewInstallation()
            Directory.CreateDirectory(inst.InstallLocation)
            WriteProgramConfig(inst.InstallLocation)
            Dim file = Path.Combine(inst.InstallLocation, "NORROVIO.exe.AppAllUser.config")
            Try
                Fensania.Setup.Main.gApp.InstallType = InstallType.NetzwerkOrdner
                ConfigHelper.SetInstallTypeInConfig()
                Assert.Equal({"3"}, InstallTypeValues(file))

                Fensania.Setup.Main.gApp.InstallType = InstallType.ProgrammeOrdner
                ConfigHelper.SetInstallTypeInConfig()
                Assert.Equal({"2"}, InstallTypeValues(file))
            Finally
                Directory.Delete(inst.InstallLocation, True)
            End Try
        End Sub

        <Fact>
        Public Sub AddsTheKeyToAnExistingFileAndKeepsItsOtherSettings()
            Dim inst = NewInstallation()
            Directory.CreateDirectory(inst.InstallLocation)
            WriteProgramConfig(inst.InstallLocation)
            Dim file = Path.Combine(inst.InstallLocation, "NORROVIO.exe.AppAllUser.config")
            Try
                IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""utf-8""?><configuration>" &
                    "<appAllUserSettings><add key=""Language"" value=""1031"" /></appAllUserSettings></configuration>")
                Fensania.Setup.Main.gApp.InstallType = InstallType.FreiWaehlbarerOrdner
                ConfigHelper.SetInstallTypeInConfig()

                Assert.Equal({"1"}, InstallTypeValues(file))
                Assert.Contains(XDocument.Load(file).Root.Element("appAllUserSettings").Elements("add"), Function(a) a.@key = "Language" AndAlso a.@value = "1031")
            Finally
                Directory.Delete(inst.InstallLocation, True)
            End Try
        End Sub

    End Class

End Namespace
