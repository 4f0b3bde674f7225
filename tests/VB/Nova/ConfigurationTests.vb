Imports System.Configuration
Imports System.IO
Imports Nova.Configuration

Namespace Nova

    ''' <summary>
    ''' Nova.Configuration on a program config in a temp folder; the per-user files go to a temp
    ''' XDG_CONFIG_HOME / XDG_DATA_HOME, the AppAllUser file beside the program config.
    ''' </summary>
    Public Class ConfigurationTests
        Implements IDisposable

        Private Const ExeConfig As String =
"<?xml version=""1.0"" encoding=""utf-8""?>
<configuration>
  <configSections>
    <sectionGroup name=""nova.tools"" type=""Nova.NovaToolsSectionGroup, Nova"">
      <section name=""nvConfiguration"" type=""Nova.Configuration.ConfigurationSection, Nova"" />
    </sectionGroup>
    <section name=""userSettings"" type=""System.Configuration.AppSettingsSection, System.Configuration"" allowExeDefinition=""MachineToRoamingUser"" />
    <section name=""appAllUserSettings"" type=""System.Configuration.AppSettingsSection, System.Configuration"" allowExeDefinition=""MachineToRoamingUser"" />
  </configSections>
  <nova.tools>
    <nvConfiguration companyName=""NovaTest"" productVersion=""1.0"">
      <settings>
        <add name=""Farbe"" level=""Application, UserRoaming, UserLocal"" />
        <add name=""Pfad"" level=""AppAllUser"" />
      </settings>
    </nvConfiguration>
  </nova.tools>
  <appSettings>
    <add key=""Farbe"" value=""rot"" />
  </appSettings>
</configuration>"

        Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "NovaConfig" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _exeConfig As String = Path.Combine(_dir, "Tool.exe.config")
        Private ReadOnly _oldXdg As String() = {System.Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), System.Environment.GetEnvironmentVariable("XDG_DATA_HOME")}

        Public Sub New()
            Directory.CreateDirectory(_dir)
            File.WriteAllText(_exeConfig, ExeConfig)
            System.Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(_dir, "roaming"))
            System.Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(_dir, "local"))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            System.Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _oldXdg(0))
            System.Environment.SetEnvironmentVariable("XDG_DATA_HOME", _oldXdg(1))
            Directory.Delete(_dir, True)
        End Sub

        <Fact>
        Public Sub SettingIsReadFromTheMostSpecificLevelAfterSaving()
            Dim config As New Global.Nova.Configuration.Configuration(_exeConfig)
            Assert.Equal("rot", config("Farbe"))
            Assert.Equal("tool.exe", config.ExeName.ToLower())
            Assert.Contains("<connectionStrings>", File.ReadAllText(Path.Combine(_dir, "config", "connectionStrings.config")))

            config("Farbe", ConfigurationLevelID.UserRoaming) = "gruen"
            config("Pfad") = "/daten"
            config.SaveConfiguration()

            config = New Global.Nova.Configuration.Configuration(_exeConfig)
            Assert.Equal("gruen", config("Farbe"))
            Assert.Equal(ConfigurationLevelID.UserRoaming, config.SettingDetailed("Farbe").EffectivName)
            Assert.Equal("/daten", config("Pfad"))
            Assert.True(File.Exists(Path.Combine(_dir, "config", "AppAllUser.config")))

            config("Farbe", ConfigurationLevelID.UserLocal) = "blau"
            config.SaveConfiguration()

            config = New Global.Nova.Configuration.Configuration(_exeConfig)
            Dim detail = config.SettingDetailed("Farbe")
            Assert.Equal("blau", config("Farbe"))
            Assert.Equal({"rot", "gruen", "blau"}, {detail.Application.Value, detail.UserRoaming.Value, detail.UserLocal.Value})
        End Sub

        <Fact>
        Public Sub UnknownKeysAndLevelsAreRejected()
            Dim config As New Global.Nova.Configuration.Configuration(_exeConfig)
            Assert.Throws(Of ConfigurationErrorsException)(Function() config("Unbekannt"))
            ' Several levels: a write must name one.
            Assert.Throws(Of ArgumentException)(Sub() config("Farbe") = "gelb")
            ' A level the setting does not have.
            Assert.Throws(Of ArgumentException)(Sub() config("Pfad", ConfigurationLevelID.UserLocal) = "x")
        End Sub

    End Class

End Namespace
