Imports System.Configuration

Namespace Configuration
''' <summary>
''' One configured setting: its name, the levels it may be stored on (combined with Or) and, for
''' the application level, the section that holds it.
''' </summary>
Public Class ConfigurationSetting
    Inherits System.Configuration.ConfigurationElement

    Private Const AllLevels As ConfigurationLevelID = ConfigurationLevelID.Application Or ConfigurationLevelID.AllUser Or
        ConfigurationLevelID.UserRoaming Or ConfigurationLevelID.UserLocal Or ConfigurationLevelID.AppAllUser

    Public Sub New()
    End Sub

    Public Sub New(ByVal name As String, ByVal level As ConfigurationLevelID, Optional ByVal section As SectionID = SectionID.appSettings)
        Me.Name = name
        Me.Level = level
        Me.Section = section
    End Sub

    <ConfigurationProperty("name", IsRequired:=True, IsKey:=True)>
    Public Property Name() As String
        Get
            Return CStr(Me("name"))
        End Get
        Set(ByVal value As String)
            Me("name") = value
        End Set
    End Property

    <ConfigurationProperty("level", DefaultValue:=ConfigurationLevelID.Application)>
    Public Property Level() As ConfigurationLevelID
        Get
            Return CType(Me("level"), ConfigurationLevelID)
        End Get
        Set(ByVal value As ConfigurationLevelID)
            Me("level") = value
        End Set
    End Property

    <ConfigurationProperty("section", DefaultValue:=SectionID.appSettings)>
    Public Property Section() As SectionID
        Get
            Return CType(Me("section"), SectionID)
        End Get
        Set(ByVal value As SectionID)
            Me("section") = value
        End Set
    End Property

    ''' <summary>
    ''' Whether the setting may be stored on <paramref name="level"/>.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal level As ConfigurationLevelID) As Boolean
        Get
            Return (Me.Level And level) = level
        End Get
    End Property

    ''' <summary>
    ''' True when more than one level is configured.
    ''' </summary>
    Public ReadOnly Property IsMultiLevelSetting() As Boolean
        Get
            Dim lvl As Integer = Me.Level
            Return (lvl And (lvl - 1)) <> 0
        End Get
    End Property

    ''' <summary>
    ''' False, with the reason in <paramref name="errorMessage"/>, when no known level is configured.
    ''' </summary>
    Public Function IsValid(ByRef errorMessage As String) As Boolean
        If Me.Level = 0 OrElse (Me.Level And Not AllLevels) <> 0 Then
            errorMessage = "Für die Einstellung [" & Me.Name & "] ist kein gültiges Konfigurationslevel konfiguriert [" & CInt(Me.Level).ToString & "]."
            Return False
        End If
        Return True
    End Function

End Class
End Namespace
