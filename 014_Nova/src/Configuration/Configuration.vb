Imports System.Configuration
Imports System.IO
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions

Namespace Configuration
''' <summary>
''' Reads and writes settings across five configuration files: the application file, a common file
''' for all users, roaming and local per-user files, and an app-wide AppAllUser file. Each file is
''' opened as its own Configuration, and changes stay in memory until SaveConfiguration.
''' </summary>
Public Class Configuration

#Region "Members"

    Private mstrExeName As String
    Private mstrExeConfigFileName As String
    Private mConfigurationSection As ConfigurationSection
    ' ReSharper disable once FieldCanBeMadeReadOnly.Local
    Private mConfigurations As Dictionary(Of ConfigurationLevelID, System.Configuration.Configuration)
    Private Const AppAllUserSettingsName As String = "appAllUserSettings"
    ' Levels written since the files were opened, through a setting or by a caller that changed a
    ' section of Configurations (LevelChanged). Only these are saved: Mono's System.Configuration
    ' empties a section that was read but not changed when it saves the file in Minimal mode.
    Private ReadOnly mChangedLevels As New HashSet(Of ConfigurationLevelID)

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Initializes a new instance of the <see cref="Configuration" /> class.
    ''' </summary>
    ''' <param name="autoCreateExternalConfigFiles">
    ''' If set to <c>true</c> [auto create connection string files].
    ''' Enthält der Konfigurationsabschnitt in <c>config</c> <c>connectionStrings.config</c>,
    ''' so wird diese Datei standardmäßig erzeugt, da es technisch bedingt nicht möglich ist,
    ''' die Datei via <c>configSource</c> in die <c>config</c> Datei einzufügen.
    ''' </param>
    Public Sub New(Optional ByVal autoCreateExternalConfigFiles As Boolean = True)
        ' The cast selects the String overload, because Nothing would also fit the
        ' ConfigurationSection one.
        Me.New(CType(Nothing, String), autoCreateExternalConfigFiles)
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="Configuration"/> class.
    ''' </summary>
    ''' <param name="pstrExeConfigFileName">Name of the PSTR executable configuration file.</param>
    ''' <param name="autoCreateExternalConfigFiles">
    ''' If set to <c>true</c> [auto create connection string files].
    ''' Enthält der Konfigurationsabschnitt in <c>config</c> <c>connectionStrings.config</c>,
    ''' so wird diese Datei standardmäßig erzeugt, da es technisch bedingt nicht möglich ist,
    ''' die Datei via <c>configSource</c> in die <c>config</c> Datei einzufügen.
    ''' </param>
    Public Sub New(ByVal pstrExeConfigFileName As String,
                   Optional ByVal autoCreateExternalConfigFiles As Boolean = True)
        mstrExeConfigFileName = pstrExeConfigFileName
        mConfigurationSection = ConfigurationSection.GetConfigurationSection(
            mstrExeConfigFileName, mstrExeName)
        OpenConfiguration(autoCreateExternalConfigFiles)
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="Configuration"/> class.
    ''' </summary>
    ''' <param name="pConfigurationSection">The configuration section.</param>
    ''' <param name="autoCreateExternalConfigFiles">
    ''' If set to <c>true</c> [auto create connection string files].
    ''' Enthält der Konfigurationsabschnitt in <c>config</c> <c>connectionStrings.config</c>,
    ''' so wird diese Datei standardmäßig erzeugt, da es technisch bedingt nicht möglich ist,
    ''' die Datei via <c>configSource</c> in die <c>config</c> Datei einzufügen.
    ''' </param>
    Public Sub New(ByVal pConfigurationSection As ConfigurationSection,
                   Optional ByVal autoCreateExternalConfigFiles As Boolean = True)
        mConfigurationSection = pConfigurationSection

        Dim appConfig = ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
        mstrExeName = Path.GetFileNameWithoutExtension(appConfig.FilePath)
        ' Rebuilds the name with a lower-case extension: a path ending in "Tool.EXE.config" gives
        ' "Tool.EXE" and then "Tool.exe". This name is used in the per-user and common file names.
        mstrExeName = Path.GetFileNameWithoutExtension(mstrExeName) & Path.GetExtension(mstrExeName).ToLower()
        OpenConfiguration(autoCreateExternalConfigFiles)
    End Sub

#End Region

#Region "Properties"

    ReadOnly Property ExeName() As String
        Get
            Return mstrExeName
        End Get
    End Property
    ReadOnly Property Configurations() As Dictionary(Of ConfigurationLevelID, System.Configuration.Configuration)
        Get
            Return mConfigurations
        End Get
    End Property
    ReadOnly Property ConfigurationSection() As ConfigurationSection
        Get
            Return mConfigurationSection
        End Get
    End Property

#Region "Out of section"

    ''' <summary>
    ''' Gets or sets the <see cref="System.String"/> with the specified pstr key.
    ''' Sollen für den Setter des <see cref="System.String"/>-Indexers unterschiedliche
    ''' Konfigurationslevels angesprochen werden, so kann diese Sub-Property
    ''' mit dem Parameter <c>level</c> (<see cref="Nova.Configuration.ConfigurationLevelID"/>)
    ''' designiert werden.
    ''' </summary>
    ''' <value></value>
    ''' <param name="pstrKey">Der Key.</param>
    Default Public Property Setting(ByVal pstrKey As String) As String
        Get
            ' Throws ConfigurationErrorsException before any file is read if the key is undefined
            ' or invalid.
            CheckIfSettingIsDefinedAndValid(pstrKey)
            Return Me(mConfigurationSection.Settings(pstrKey))
        End Get
        Set(ByVal value As String)
            CheckIfSettingIsDefinedAndValid(pstrKey)
            Me(mConfigurationSection.Settings(pstrKey)) = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the <see cref="System.String"/> with the specified pstr key.
    ''' Returns the value of the current effective level. On write an
    ''' <see cref="System.ArgumentException"/> is thrown for settings with several levels.
    ''' </summary>
    ''' <value></value>
    ''' <param name="pSetting">The setting.</param>
    Default Friend Property Setting(ByVal pSetting As ConfigurationSetting) As String
        Get
            Dim cVal As String
            ' Returns current effective level.
            If pSetting.IsMultiLevelSetting Then
                cVal = SettingDetailed(pSetting).Effectiv.Value
            Else
                cVal = ReadAppConfig(pSetting, pSetting.Level).Value
            End If
            Return cVal
        End Get
        Set(ByVal value As String)
            ' Writing without a level works only when exactly one level is configured; otherwise
            ' the target file would be ambiguous.
            If pSetting.IsMultiLevelSetting Then
                Throw New ArgumentException($"Für die Einstellung [{pSetting.Name}] sind mehere Konfigurationslevel definiert.{vbNewLine}" &
                                            $"Diese Signatur ist nur für Einstellungen mit eindeutigem Konfigurationslevel ausgelegt.")
            Else
                Me(pSetting, pSetting.Level) = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the <see cref="System.String"/> with the specified pstr key.
    ''' Sollen für den Setter des <see cref="System.String"/>-Indexers unterschiedliche
    ''' Konfigurationslevels angesprochen werden, so kann diese Sub-Property
    ''' mit dem Parameter <c>level</c> (<see cref="Nova.Configuration.ConfigurationLevelID"/>)
    ''' designiert werden.
    ''' </summary>
    ''' <value></value>
    ''' <param name="pstrKey">Der Key.</param>
    ''' <param name="penLevel">fixed Konfigurationslevels</param>
    Default Public Property Setting(ByVal pstrKey As String, ByVal penLevel As ConfigurationLevelID) As String
        Get
            CheckIfSettingIsDefinedAndValid(pstrKey)
            Return Me(mConfigurationSection.Settings(pstrKey), penLevel)
        End Get
        Set(ByVal value As String)
            CheckIfSettingIsDefinedAndValid(pstrKey)
            Me(mConfigurationSection.Settings(pstrKey), penLevel) = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the <see cref="System.String"/> with the specified pstr key.
    ''' Sollen für den Setter des <see cref="System.String"/>-Indexers unterschiedliche
    ''' Konfigurationslevels angesprochen werden, so kann diese Sub-Property mit dem
    ''' Parameter <c>level</c> (<see cref="Nova.Configuration.ConfigurationLevelID"/>)
    ''' designiert werden.
    ''' </summary>
    ''' <value></value>
    ''' <param name="pSetting">The PSTR pSetting.</param>
    ''' <param name="penLevel">fixed Konfigurationslevels</param>
    Default Public Property Setting(ByVal pSetting As ConfigurationSetting, ByVal penLevel As ConfigurationLevelID) As String
        Get
            ' Reading does not check the level. A level whose section is not declared throws from
            ' GetSection.
            Return ReadAppConfig(pSetting, penLevel).Value
        End Get
        Set(ByVal value As String)
            ' The setting's indexer tells whether a level is enabled for it. Writing to a level
            ' the setting lacks throws ArgumentException.
            If pSetting(penLevel) = False Then
                Throw New ArgumentException("Für die Einstellung [" & pSetting.Name &
                                            "] wurde eine ungültiges Konfigurationslevel übergebn [" &
                                            GetEnumValueName(penLevel) & "]." & vbCrLf & "Für diese Einstellung sind folgende Konfigurationslevel gültig bzw. konfiguriert [" & pSetting.Level.ToString & "].")
            End If
            ' Only the in-memory configuration changes; SaveConfiguration writes it to disk.
            WriteAppconfig(pSetting, penLevel, value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Gets the <see cref="Nova.Configuration.ConfigurationSetting"/> with the specified PSTR key.
    ''' Diese Sub-Property liefert einen Wert mit der Eigenschaft <c>EffectivName</c>, in
    ''' dem der tatsächlich wirksame Konfigurationslevel gesetzt ist.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Siehe Eigenschaft <c>ConfigurationSet.EffectivName</c>
    ''' <see cref="Nova.Configuration.ConfigurationSet.EffectivName"/>. </remarks>
    ''' <param name="pstrKey">The PSTR key.</param>
    Public ReadOnly Property SettingDetailed(ByVal pstrKey As String) As ConfigurationSet
        Get
            CheckIfSettingIsDefinedAndValid(pstrKey)
            Return SettingDetailed(mConfigurationSection.Settings(pstrKey))
        End Get
    End Property

    ''' <summary>
    ''' Gets the <see cref="Nova.Configuration.ConfigurationSetting"/> with the specified pstr key.
    ''' Diese Sub-Property liefert einen Wert mit der Eigenschaft <c>EffectivName</c>, in
    ''' dem der tatsächlich wirksame Konfigurationslevel gesetzt ist.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Siehe Eigenschaft <c>ConfigurationSet.EffectivName</c>
    ''' <see cref="Nova.Configuration.ConfigurationSet.EffectivName"/>.</remarks>
    ''' <param name="pSetting">The PSTR key.</param>
    Private ReadOnly Property SettingDetailed(ByVal pSetting As ConfigurationSetting) As ConfigurationSet
        Get
            ' Only levels enabled for the setting are read. The others keep what ConfigurationSet
            ' gives them.
            Dim cSetting As New ConfigurationSet(pSetting.Name)
            If pSetting(ConfigurationLevelID.Application) Then
                cSetting.Application.Value = Me(pSetting, ConfigurationLevelID.Application)
            End If

            If pSetting(ConfigurationLevelID.AllUser) Then
                cSetting.AllUser.Value = Me(pSetting, ConfigurationLevelID.AllUser)
            End If

            If pSetting(ConfigurationLevelID.UserRoaming) Then
                cSetting.UserRoaming.Value = Me(pSetting, ConfigurationLevelID.UserRoaming)
            End If

            If pSetting(ConfigurationLevelID.UserLocal) Then
                cSetting.UserLocal.Value = Me(pSetting, ConfigurationLevelID.UserLocal)
            End If
            Return cSetting
        End Get
    End Property

#Region "ConnectionString-Handling"

    ''' <summary>
    ''' Gets a <see cref="ConnectionStringSettings"/> for the given <paramref name="name"/>.
    ''' </summary>
    ''' <param name="name">The name of the <see cref="ConnectionStringSettings"/> too get.</param>
    ''' <returns>A <see cref="ConnectionStringSettings"/> or <c>nothing</c>.</returns>
    ''' <exception cref="ArgumentException">If <paramref name="name"/> is empty.</exception>
    Public Function GetConnectionStringSettings(ByVal name As String) As ConnectionStringSettings
        ' Reads the application level only, and returns Nothing for an unknown name.
        name.Check4ArgumentNullOrEmpty(NameOf(name), "String must not be empty.")
        Return GetConnectionStringsSettingsSection?.ConnectionStrings(name)
    End Function

    ''' <summary>
    ''' Sets a <see cref="ConnectionStringSettings"/> for the given <paramref name="name"/>.
    ''' </summary>
    ''' <param name="name">The name of the <see cref="ConnectionStringSettings"/> too set.</param>
    ''' <param name="value">The <see cref="ConnectionStringSettings"/> too set/update.</param>
    ''' <exception cref="ArgumentException">
    ''' If <paramref name="name"/> is empty or the <see cref="ConnectionStringSettings.Name"/> of
    ''' <paramref name="value"/> differs <paramref name="name"/>.
    ''' </exception>
    ''' <remarks>This is the counterpart to <see cref="GetConnectionStringSettings"/>.</remarks>
    Public Sub SetConnectionStringSettings(ByVal name As String, ByVal value As ConnectionStringSettings)
        name.Check4ArgumentNullOrEmpty(NameOf(name), "String must not be empty.")
        ' The name comparison is case-sensitive.
        If (value IsNot Nothing) AndAlso (Not name.Equals(value.Name)) Then
            Throw New ArgumentException($"Der Name der ConnectionString-Einstellung [{value.Name}] stimmt nicht mit dem übergebenen Namen [{name}] überein.", NameOf(value))
        End If

        ' Always remove: Because of AllowDefinition="MachineOnly" it differs remove/add
        Dim cs As ConnectionStringSettings = GetConnectionStringSettings(name)
        Dim css As ConnectionStringsSection = GetConnectionStringsSettingsSection()
        ' Removing before adding keeps one entry per name. Passing Nothing as the value only
        ' removes the entry.
        If cs IsNot Nothing Then
            css.ConnectionStrings.Remove(cs)
        End If
        If value IsNot Nothing Then
            css.ConnectionStrings.Add(value)
        End If
        mChangedLevels.Add(ConfigurationLevelID.Application)
    End Sub

#End Region

    ''' <summary>
    ''' Each level is saved to its own file. Minimal writes only the values that differ from
    ''' inherited ones, but Mono then drops the sections of a level that were read and not changed,
    ''' so the level files are written Full (also the values they inherit from the application file).
    ''' </summary>
    Public Sub SaveConfiguration()
        If mChangedLevels.Contains(ConfigurationLevelID.AppAllUser) Then mConfigurations(ConfigurationLevelID.AppAllUser).Save(ConfigurationSaveMode.Full)
        If mChangedLevels.Contains(ConfigurationLevelID.UserLocal) Then mConfigurations(ConfigurationLevelID.UserLocal).Save(ConfigurationSaveMode.Full)
        If mChangedLevels.Contains(ConfigurationLevelID.UserRoaming) Then mConfigurations(ConfigurationLevelID.UserRoaming).Save(ConfigurationSaveMode.Full)
        If mChangedLevels.Contains(ConfigurationLevelID.AllUser) Then mConfigurations(ConfigurationLevelID.AllUser).Save(ConfigurationSaveMode.Full)
        If mChangedLevels.Contains(ConfigurationLevelID.Application) Then mConfigurations(ConfigurationLevelID.Application).Save(ConfigurationSaveMode.Minimal)
        ' Reopening replaces every Configuration in the dictionary, so objects taken from
        ' Configurations before the save are no longer the ones this instance reads and writes.
        ' Passing False keeps templates from being written here.
        Me.OpenConfiguration(False)
    End Sub

    ''' <summary>
    ''' Tells that a section of the given level was changed through <see cref="Configurations"/>,
    ''' so that <see cref="SaveConfiguration"/> writes that level.
    ''' </summary>
    Public Sub LevelChanged(ByVal penLevel As ConfigurationLevelID)
        mChangedLevels.Add(penLevel)
    End Sub

#End Region

#Region "Methods"

    Private Sub CheckIfSettingIsDefinedAndValid(ByVal pstrName As String)
        ' Ensure that the requested setting is defined.
        Dim cSetting As ConfigurationSetting
        cSetting = mConfigurationSection.Settings(pstrName)
        If cSetting Is Nothing Then
            Throw New ConfigurationErrorsException("Das Konfigurationselement [" & pstrName &
                    "] ist nicht konfiguriert." & vbCrLf & "Dies kann in der Gruppe nova.tools --> nvConfiguration durchgeführt werden.")
        End If

        ' Ensure that the requested setting is valid.
        Dim errorMessage As String = Nothing
        ' IsValid fills errorMessage when it returns False.
        If Not cSetting.IsValid(errorMessage) Then
            Throw New ConfigurationErrorsException(errorMessage)
        End If
    End Sub

    ''' <summary>
    ''' Gets the configuration section to deal with.
    ''' </summary>
    ''' <param name="pSetting">The setting.</param>
    ''' <param name="penLevel">The level.</param>
    ''' <returns>
    ''' Configuration section to deal with
    ''' </returns>
    ''' <exception cref="UnhandledEnumValueException"></exception>
    ''' <exception cref="System.Exception">
    ''' [commonSettings] wurde nicht konfiguriert. Siehe NOVA Doku --> configSections
    ''' or
    ''' [userSettings] wurde nicht konfiguriert. Siehe NOVA Doku --> configSections
    ''' or
    ''' [appAllUserSettings] wurde nicht konfiguriert. Siehe NOVA Doku --> configSections
    ''' </exception>
    Private Function GetSection(
        ByVal pSetting As ConfigurationSetting,
        ByVal penLevel As ConfigurationLevelID) As System.Configuration.ConfigurationSection
        Dim cSection As System.Configuration.ConfigurationSection
        Dim cSectTemp As System.Configuration.ConfigurationSection

        ' Only the application level uses the setting's Section. Every other level always uses one
        ' fixed named section, whatever Section says.
        Select Case penLevel
            Case ConfigurationLevelID.Application
                Select Case pSetting.Section
                    Case SectionID.appSettings
                        cSection = mConfigurations(penLevel).AppSettings
                    Case SectionID.connectionStrings
                        cSection = mConfigurations(penLevel).ConnectionStrings
                    Case Else
                        Throw New UnhandledEnumValueException(pSetting.Section)
                End Select
            Case ConfigurationLevelID.AllUser
                cSectTemp = mConfigurations(penLevel).GetSection("commonSettings")
                If Not cSectTemp Is Nothing Then
                    cSection = cSectTemp
                Else
                    Throw New Exception("[commonSettings] wurde nicht " &
                            "konfiguriert." & vbCrLf & "Siehe NOVA Doku --> configSections")
                End If
            ' Both user levels use the same section name; they differ only by the file mapped for
            ' each.
            Case ConfigurationLevelID.UserRoaming, ConfigurationLevelID.UserLocal
                cSectTemp = mConfigurations(penLevel).GetSection("userSettings")
                If Not cSectTemp Is Nothing Then
                    cSection = cSectTemp
                Else
                    Throw New Exception("[userSettings] wurde nicht " &
                            "konfiguriert." & vbCrLf & "Siehe NOVA Doku --> configSections")
                End If
            Case ConfigurationLevelID.AppAllUser
                cSectTemp = mConfigurations(penLevel).GetSection(AppAllUserSettingsName)
                If Not cSectTemp Is Nothing Then
                    cSection = cSectTemp
                Else
                    Throw New Exception("[" & AppAllUserSettingsName & "] wurde nicht " &
                            "konfiguriert." & vbCrLf & "Siehe NOVA Doku --> configSections")
                End If
            Case Else
                Throw New UnhandledEnumValueException(penLevel)
        End Select
        Return cSection
    End Function

    Private Function ReadAppConfig(ByVal pSetting As ConfigurationSetting,
        ByVal penLevel As ConfigurationLevelID) As ConfigurationElement
        Dim cConfigElement As New ConfigurationElement(pSetting.Name)
        Dim cSection = GetSection(pSetting, penLevel)

        ' Select Case True takes the first case whose test is true. The type test is exact, so a
        ' section of any other type, subclasses included, matches no case and the value stays
        ' Nothing.
        Const cCase As Boolean = True
        Select Case cCase
            Case cSection.GetType().Equals(GetType(AppSettingsSection))
                Dim cAppSettingsSection = CType(cSection, AppSettingsSection)
                ' A missing key leaves Value as Nothing, which Exists reports as absent. An empty
                ' stored value counts as present.
                If cAppSettingsSection.Settings(pSetting.Name) IsNot Nothing Then
                    cConfigElement.Value = cAppSettingsSection.Settings(pSetting.Name).Value
                End If
            Case cSection.GetType().Equals(GetType(ConnectionStringsSection))
                Dim cConnStringsSection = CType(cSection, ConnectionStringsSection)
                If cConnStringsSection.ConnectionStrings(pSetting.Name) IsNot Nothing Then
                    cConfigElement.Value = cConnStringsSection.ConnectionStrings(
                        pSetting.Name).ConnectionString
                End If
        End Select
        Return cConfigElement
    End Function

    Private Sub WriteAppconfig(ByVal pSetting As ConfigurationSetting,
               ByVal penLevel As ConfigurationLevelID, ByVal pstrValue As String)
        Dim cSection As System.Configuration.ConfigurationSection
        cSection = GetSection(pSetting, penLevel)
        mChangedLevels.Add(penLevel)

        ' Uses the same exact-type dispatch as reading; a section of another type is left
        ' unchanged.
        Const cCase As Boolean = True
        Select Case cCase
            Case cSection.GetType().Equals(GetType(AppSettingsSection))
                Dim cAppSettingsSection = CType(cSection, AppSettingsSection)
                ' A missing key is added, and an existing one is overwritten.
                If cAppSettingsSection.Settings(pSetting.Name) Is Nothing Then
                    Dim cAppSetting As New KeyValueConfigurationElement(pSetting.Name, pstrValue)
                    cAppSettingsSection.Settings.Add(cAppSetting)
                Else
                    cAppSettingsSection.Settings(pSetting.Name).Value = pstrValue
                End If
            Case cSection.GetType().Equals(GetType(ConnectionStringsSection))
                Dim cConnStringsSection = CType(cSection, ConnectionStringsSection)
                If cConnStringsSection.ConnectionStrings(pSetting.Name) Is Nothing Then
                    Dim cConnString As New ConnectionStringSettings(pSetting.Name, pstrValue)
                    cConnStringsSection.ConnectionStrings.Add(cConnString)
                Else
                    cConnStringsSection.ConnectionStrings(pSetting.Name).ConnectionString = pstrValue
                End If
        End Select
    End Sub

    Private Sub OpenConfiguration(ByVal autoCreateExternalConfigFiles As Boolean)

        Dim cFileMap As New ExeConfigurationFileMap()
        Dim strExeConfigFileName As String
        ' An empty or Nothing file name falls back to the running program's own config file.
        If String.IsNullOrEmpty(mstrExeConfigFileName) Then
            ' application default config file
            strExeConfigFileName =
                ConfigurationManager.OpenExeConfiguration(
                    System.Configuration.ConfigurationUserLevel.None).FilePath
        Else
            ' best practise: calling programm can determine config path
            strExeConfigFileName = mstrExeConfigFileName
        End If

        ' create folder/directorystructure
        Dim cFolderPath As String
        cFolderPath = AddDirSep(mConfigurationSection.CompanyName)

        ' Folder order differs by mode. With a fixed user folder it is company, program name, then
        ' version; otherwise it is company, version, then program name. The program name is
        ' ExeName without its extension, so "Tool.exe" gives "Tool".
        If mConfigurationSection.UseFixedUserFolder Then
            ' check file exists otherwise create (shared folder)
            cFolderPath &= AddDirSep(Path.GetFileNameWithoutExtension(mstrExeName))
            If Not String.IsNullOrEmpty(mConfigurationSection.ProductVersion) Then
                ' attach product version
                cFolderPath &= AddDirSep(mConfigurationSection.ProductVersion)
            End If
        Else ' use file specific user folder
            If Not String.IsNullOrEmpty(mConfigurationSection.ProductVersion) Then
                ' attach product version
                cFolderPath &= AddDirSep(mConfigurationSection.ProductVersion)
            End If
            cFolderPath &= Path.GetFileNameWithoutExtension(mstrExeName)
        End If

        ' Templates must be written before the files are opened below, so that newly created files
        ' are read on this open.
        If autoCreateExternalConfigFiles Then CreateCustomConfigurationsIfNotExists(strExeConfigFileName, cFolderPath)

        mConfigurations = New System.Collections.Generic.Dictionary(Of ConfigurationLevelID, System.Configuration.Configuration)
        mChangedLevels.Clear()

        ' standardlevel
        cFileMap = New ExeConfigurationFileMap
        cFileMap.ExeConfigFilename = strExeConfigFileName
        mConfigurations.Add(
            ConfigurationLevelID.Application,
            ConfigurationManager.OpenMappedExeConfiguration(cFileMap, System.Configuration.ConfigurationUserLevel.None))

        ' advanced levels
        Dim eArray() As ConfigurationLevelID =
                {
                    ConfigurationLevelID.AllUser, ConfigurationLevelID.UserRoaming,
                    ConfigurationLevelID.UserLocal, ConfigurationLevelID.AppAllUser
                }
        ' Each extra level maps the application file as the base and its own file as the roaming
        ' user file, opened PerUserRoaming. Reads see the application file merged with the level
        ' file, and saves go only to the level file.
        For Each eLevel As ConfigurationLevelID In eArray
            cFileMap = New ExeConfigurationFileMap
            cFileMap.ExeConfigFilename = strExeConfigFileName
            cFileMap.RoamingUserConfigFilename = GetConfigurationFilePath(strExeConfigFileName, cFolderPath, eLevel)
            mConfigurations.Add(
                eLevel,
                ConfigurationManager.OpenMappedExeConfiguration(cFileMap, System.Configuration.ConfigurationUserLevel.PerUserRoaming))

        Next
    End Sub
    ''' <summary>
    ''' Gets the <see cref="System.Configuration.ConnectionStringsSection" />.
    ''' </summary>
    ''' <returns>The <see cref="System.Configuration.ConnectionStringsSection" />.</returns>
    Private Function GetConnectionStringsSettingsSection() As System.Configuration.ConnectionStringsSection
        ' Only the application level holds the connection strings handled here.
        Return mConfigurations(ConfigurationLevelID.Application)?.ConnectionStrings
    End Function

    ''' <summary>
    ''' Creates the custom configuration for the given <paramref name="configLevel"/> if
    ''' not exists.
    ''' </summary>
    ''' <param name="exeConfigFileName">Name of the EXE configuration file.</param>
    ''' <param name="pathAndFile">The path and file.</param>
    ''' <param name="configLevel">The configuration level.</param>
    ''' <param name="getTemplateContent">The template content to write if the file has too be created.</param>
    Private Sub CreateCustomConfigurationIfNotExists(ByVal exeConfigFileName As String,
                                                     ByVal pathAndFile As String,
                                                     ByVal configLevel As ConfigurationLevelID,
                                                     ByVal getTemplateContent As Func(Of String))
        CreateCustomConfigurationIfNotExists(
            GetConfigurationFilePath(
                exeConfigFileName,
                pathAndFile,
                configLevel),
                getTemplateContent)
    End Sub

    ''' <summary>
    ''' Creates the custom configuration if not exists.
    ''' </summary>
    ''' <param name="configurationFilePath">The configuration file path.</param>
    ''' <param name="getTemplateContent">The template content to write if the file has too be created.</param>
    Private Sub CreateCustomConfigurationIfNotExists(ByVal configurationFilePath As String,
                                             ByVal getTemplateContent As Func(Of String))
        ' An existing file is never overwritten, and the template is evaluated only when the file
        ' is created. CreateDirectory builds any missing parent folders and does nothing if they
        ' already exist.
        If Not File.Exists(configurationFilePath) Then
            Directory.CreateDirectory(Path.GetDirectoryName(configurationFilePath))
            File.WriteAllText(configurationFilePath, getTemplateContent.Invoke)
        End If
    End Sub

    ''' <summary>
    ''' Gets the custom configuration full path.
    ''' </summary>
    ''' <param name="exeConfigFileName">Name of the EXE configuration file.</param>
    ''' <param name="configFileName">Name of the configuration file.</param>
    ''' <returns>Custom configuration full path</returns>
    Private Function GetCustomConfigurationFullPath(ByVal exeConfigFileName As String,
                                                    ByVal configFileName As String) As String
        Dim dirName As String = GetConfigurationDirectory()
        Dim currentDir As String = Path.GetDirectoryName(exeConfigFileName)
        ' Use Path.Combine to create the full path.
        Return Path.Combine(currentDir, dirName, configFileName)
    End Function

    Private Function GetConfigurationDirectory() As String
        Select Case mConfigurationSection.AppAllUserLocation
            Case AppAllUserLocation.ConfigDirectory
                Return "config"
            Case AppAllUserLocation.RootDirectory
                Return ""
            Case Else
                Throw New UnhandledEnumValueException(mConfigurationSection.AppAllUserLocation)
        End Select
    End Function

    ''' <summary>
    ''' Gets the configuration file path for the given <paramref name="configLevel"/>.
    ''' </summary>
    ''' <param name="exeConfigFileName">Name of the EXE configuration file.</param>
    ''' <param name="pathAndFile">The path and file.</param>
    ''' <param name="configLevel">The configuration level.</param>
    ''' <returns>The configuration file path.</returns>
    ''' <exception cref="UnhandledEnumValueException"></exception>
    Private Function GetConfigurationFilePath(ByVal exeConfigFileName As String,
                                              ByVal pathAndFile As String,
                                              ByVal configLevel As ConfigurationLevelID) As String
        ' File names per level, for ExeName "Tool.exe": common.Tool.exe.config under common
        ' application data, and user.Tool.exe.config under roaming or local application data. Each
        ' sits below the folder path built in OpenConfiguration.
        Select Case configLevel
            Case ConfigurationLevelID.Application
                Return exeConfigFileName

            Case ConfigurationLevelID.AllUser
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
                                    $"{pathAndFile}\common.{mstrExeName}.config")

            Case ConfigurationLevelID.UserRoaming
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                                    $"{pathAndFile}\user.{mstrExeName}.config")

            Case ConfigurationLevelID.UserLocal
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                                    $"{pathAndFile}\user.{mstrExeName}.config")

            Case ConfigurationLevelID.AppAllUser
                Return GetCustomConfigurationFullPath(exeConfigFileName,
                                                    GetAppAllUserConfigFileName(exeConfigFileName))

            Case Else
                Throw New UnhandledEnumValueException(configLevel)
        End Select
    End Function

    Private Function GetAppAllUserConfigFileName(ByVal exeConfigFileName As String) As String
        Select Case mConfigurationSection.AppAllUserLocation
            Case AppAllUserLocation.ConfigDirectory
                ' The file name follows the enum member's name, so renaming AppAllUser renames the
                ' file. This case gives "AppAllUser.config"; RootDirectory with "Tool.exe.config"
                ' gives "Tool.exe.AppAllUser.config".
                Return $"{NameOf(ConfigurationLevelID.AppAllUser)}.config"

            Case AppAllUserLocation.RootDirectory
                Dim baseName As String = Path.GetFileNameWithoutExtension(exeConfigFileName)
                Return $"{baseName}.{NameOf(ConfigurationLevelID.AppAllUser)}.config"

            Case Else
                Throw New UnhandledEnumValueException(mConfigurationSection.AppAllUserLocation)
        End Select
    End Function

    Private Sub CreateCustomConfigurationsIfNotExists(ByVal strExeConfigFileName As String,
                                                      ByVal strPathAndFile As String)
        ' Checks the running process's own config, not the file given to this instance. The
        ' AppAllUser file is created only when that config declares the appAllUserSettings
        ' section.
        If ConfigurationManager.GetSection(AppAllUserSettingsName) IsNot Nothing Then
            CreateCustomConfigurationIfNotExists(strExeConfigFileName,
                                                 strPathAndFile,
                                                 ConfigurationLevelID.AppAllUser,
                                                 Function() My.Resources.template_AppAllUser)
        End If

        ' The connection strings file is created only in the config subfolder, never for
        ' RootDirectory.
        If mConfigurationSection.AppAllUserLocation = AppAllUserLocation.ConfigDirectory Then
            CreateCustomConfigurationIfNotExists(
                GetCustomConfigurationFullPath(strExeConfigFileName, "connectionStrings.config"),
                Function() My.Resources.template_ConnectionStrings)
        End If
    End Sub

#End Region

End Class
End Namespace
