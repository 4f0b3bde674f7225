Imports System.Configuration

Namespace Configuration
''' <summary>
''' The section nova.tools/nvConfiguration of the program's config file: where the per-user and
''' common files go (company, product version, fixed user folder, AppAllUser location) and which
''' settings exist with their levels.
''' </summary>
Public Class ConfigurationSection
    Inherits System.Configuration.ConfigurationSection

    Public Const SectionName As String = "nova.tools/nvConfiguration"

    ''' <summary>
    ''' Reads the section from <paramref name="exeConfigFileName"/>, or from the running program's
    ''' config file when it is empty, and gives the program name (for example "Tool.exe") in
    ''' <paramref name="exeName"/>.
    ''' </summary>
    Public Shared Function GetConfigurationSection(ByVal exeConfigFileName As String, ByRef exeName As String) As ConfigurationSection
        Dim config As System.Configuration.Configuration
        If String.IsNullOrEmpty(exeConfigFileName) Then
            config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        Else
            Dim fileMap As New ExeConfigurationFileMap()
            fileMap.ExeConfigFilename = exeConfigFileName
            config = ConfigurationManager.OpenMappedExeConfiguration(fileMap, ConfigurationUserLevel.None)
        End If
        exeName = System.IO.Path.GetFileNameWithoutExtension(config.FilePath)
        exeName = System.IO.Path.GetFileNameWithoutExtension(exeName) & System.IO.Path.GetExtension(exeName).ToLower()

        Dim section = TryCast(config.GetSection(SectionName), ConfigurationSection)
        If section Is Nothing Then
            Throw New ConfigurationErrorsException("[" & SectionName & "] wurde nicht konfiguriert." & vbCrLf & "Siehe NOVA Doku --> configSections")
        End If
        Return section
    End Function

    <ConfigurationProperty("companyName", DefaultValue:="")>
    Public Property CompanyName() As String
        Get
            Return CStr(Me("companyName"))
        End Get
        Set(ByVal value As String)
            Me("companyName") = value
        End Set
    End Property

    <ConfigurationProperty("productVersion", DefaultValue:="")>
    Public Property ProductVersion() As String
        Get
            Return CStr(Me("productVersion"))
        End Get
        Set(ByVal value As String)
            Me("productVersion") = value
        End Set
    End Property

    <ConfigurationProperty("useFixedUserFolder", DefaultValue:=False)>
    Public Property UseFixedUserFolder() As Boolean
        Get
            Return CBool(Me("useFixedUserFolder"))
        End Get
        Set(ByVal value As Boolean)
            Me("useFixedUserFolder") = value
        End Set
    End Property

    <ConfigurationProperty("appAllUserLocation", DefaultValue:=AppAllUserLocation.ConfigDirectory)>
    Public Property AppAllUserLocation() As AppAllUserLocation
        Get
            Return CType(Me("appAllUserLocation"), AppAllUserLocation)
        End Get
        Set(ByVal value As AppAllUserLocation)
            Me("appAllUserLocation") = value
        End Set
    End Property

    <ConfigurationProperty("settings", IsDefaultCollection:=False)>
    <ConfigurationCollection(GetType(ConfigurationSetting))>
    Public ReadOnly Property Settings() As ConfigurationSettingCollection
        Get
            Return CType(Me("settings"), ConfigurationSettingCollection)
        End Get
    End Property

End Class

''' <summary>
''' The settings of <see cref="ConfigurationSection"/>; the indexer gives Nothing for a name that
''' is not configured.
''' </summary>
Public Class ConfigurationSettingCollection
    Inherits ConfigurationElementCollection

    Default Public Overloads ReadOnly Property Item(ByVal name As String) As ConfigurationSetting
        Get
            Return CType(BaseGet(name), ConfigurationSetting)
        End Get
    End Property

    Public Sub Add(ByVal setting As ConfigurationSetting)
        BaseAdd(setting)
    End Sub

    Protected Overrides Function CreateNewElement() As System.Configuration.ConfigurationElement
        Return New ConfigurationSetting()
    End Function

    Protected Overrides Function GetElementKey(ByVal element As System.Configuration.ConfigurationElement) As Object
        Return CType(element, ConfigurationSetting).Name
    End Function

End Class
End Namespace
