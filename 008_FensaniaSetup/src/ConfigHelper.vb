' Writes the installation type into the all-user config file in the install folder.
' SetInstallTypeInConfig checks whether that file exists and then takes one of two paths. If the
' file is missing, it is written from scratch as a small XML document. If it exists, it is opened
' through System.Configuration and the key is changed there. Both paths read the folder from
' gInstallation.InstallLocation and the value from gApp.InstallType, stored as an integer. Both
' globals must be set before the call.
Imports NORROVIO.DriveControl
Imports System.IO
Imports System.Configuration
Imports System.Text

''' <summary>
''' Records the chosen installation type in NORROVIO.exe.AppAllUser.config in the install folder. A
''' missing file is created. If the file exists, the key is added or updated in place.
''' </summary>
Public Module ConfigHelper
#Region "Constants"
    ''' <summary>
    ''' Both branches use this key, so a file that was just created and a file that was updated hold
    ''' the value under the same name.
    ''' </summary>
    Private Const InstallationTypeName = "InstallationType"
    Private Const AppConfigFileName = "NORROVIO.exe.config"
    Private Const AppAllUserConfigFileName = "NORROVIO.exe.AppAllUser.config"
    ''' <summary>
    ''' The created XML uses this element name, and the update branch reads a section of the same
    ''' name as an AppSettingsSection, so the two must stay identical.
    ''' </summary>
    Private Const AppAllUserConfigSectionName = "appAllUserSettings"
#End Region

#Region "Public Methods"
    Public Sub SetInstallTypeInConfig()
        If AppAllUserVorhanden() Then
            InstallationTypeKeyErgaenzen()
        Else
            CreateAppAllUserFile()
        End If
    End Sub
#End Region

#Region "Private Methods"
    Private Function AppAllUserVorhanden() As Boolean
        Return File.Exists(Path.Combine(gInstallation.InstallLocation, AppAllUserConfigFileName))
    End Function

    Private Sub CreateAppAllUserFile()
        ' File.Create truncates any file already at the path. The Using block closes the stream
        ' once the bytes are written.
        Using fs As FileStream = File.Create(Path.Combine(gInstallation.InstallLocation, AppAllUserConfigFileName))
            WriteInAppAllUserFile(GetXmlStringForAppAllUserFile(gApp.InstallType), fs)
        End Using
    End Sub

    Private Sub WriteInAppAllUserFile(ByVal text As String, ByVal fs As FileStream)
        ' The XML declaration names utf-8, which matches the encoding used to turn the text into
        ' bytes here.
        Dim info() As Byte = (New UTF8Encoding(True)).GetBytes(text)
        fs.Write(info, 0, info.Length)
    End Sub

    Private Function GetXmlStringForAppAllUserFile(ByVal installationType As InstallType) As String
        ' {0} is the only placeholder and the literal contains no other braces. If the enum
        ' converts to 2, the inner element becomes <add key="InstallationType" value="2" /> inside
        ' the section element.
        Return String.Format("<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<" & _
         "configuration>" & vbCrLf & vbTab & "<" & AppAllUserConfigSectionName & ">" & vbCrLf & vbTab & _
         vbTab & "<add key=""" & InstallationTypeName & """ value=""{0}"" />" & vbCrLf & vbTab & _
         "</" & AppAllUserConfigSectionName & ">" & vbCrLf & _
         "</configuration>", CInt(installationType))
    End Function

    Private Sub InstallationTypeKeyErgaenzen()
        Dim configMap As ExeConfigurationFileMap = New ExeConfigurationFileMap()

        ' The application config is mapped as the machine-level file and the all-user file as the
        ' roaming user file. Opening at PerUserRoaming merges the two, and Save writes back to the
        ' roaming file, which is the all-user file.
        configMap.ExeConfigFilename = Path.Combine(gInstallation.InstallLocation, AppConfigFileName)
        configMap.RoamingUserConfigFilename = Path.Combine(gInstallation.InstallLocation, AppAllUserConfigFileName)

        Dim installTypeValue As Integer = CInt(gApp.InstallType)
        Dim config As System.Configuration.Configuration = ConfigurationManager.OpenMappedExeConfiguration(configMap, _
         ConfigurationUserLevel.PerUserRoaming)
        Dim appsettings As AppSettingsSection = _
         CType(config.GetSection(AppAllUserConfigSectionName), AppSettingsSection)
        ' The collection indexer gives Nothing for an absent key, and that decides between adding
        ' the key and overwriting its value.
        Dim settingPtr As KeyValueConfigurationElement = appsettings.Settings(InstallationTypeName)
        If settingPtr Is Nothing Then
            Dim InstallTypeSetting As KeyValueConfigurationElement = New KeyValueConfigurationElement( _
             InstallationTypeName, installTypeValue.ToString())
            appsettings.Settings.Add(InstallTypeSetting)
        Else
            appsettings.Settings(InstallationTypeName).Value = installTypeValue.ToString()
        End If
        appsettings = Nothing
        ' Minimal writes only the changed properties. True forces the save even when the
        ' configuration reports no modification.
        config.Save(ConfigurationSaveMode.Minimal, True)
    End Sub
#End Region

End Module
