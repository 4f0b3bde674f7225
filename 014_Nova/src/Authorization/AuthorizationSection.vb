Imports System.Configuration

Namespace Authorization
''' <summary>
''' The section nova.tools/authorization: the names of the rights tables. Without the section the
''' tables carry the names of the properties.
''' </summary>
Public Class AuthorizationSection
    Inherits ConfigurationSection

    Public Const SectionName As String = "nova.tools/authorization"

    Public Shared Function GetAuthorizationSection() As AuthorizationSection
        Dim section = TryCast(ConfigurationManager.GetSection(SectionName), AuthorizationSection)
        If section Is Nothing Then section = New AuthorizationSection()
        Return section
    End Function

    <ConfigurationProperty("tableNames")>
    Public ReadOnly Property TableNames() As AuthorizationTableNamesElement
        Get
            Return CType(Me("tableNames"), AuthorizationTableNamesElement)
        End Get
    End Property

End Class

Public Class AuthorizationTableNamesElement
    Inherits ConfigurationElement

    <ConfigurationProperty("rights", DefaultValue:="Rights")>
    Public ReadOnly Property Rights() As String
        Get
            Return CStr(Me("rights"))
        End Get
    End Property

    <ConfigurationProperty("userRights", DefaultValue:="UserRights")>
    Public ReadOnly Property UserRights() As String
        Get
            Return CStr(Me("userRights"))
        End Get
    End Property

    <ConfigurationProperty("groupRights", DefaultValue:="GroupRights")>
    Public ReadOnly Property GroupRights() As String
        Get
            Return CStr(Me("groupRights"))
        End Get
    End Property

    <ConfigurationProperty("groupUsers", DefaultValue:="GroupUsers")>
    Public ReadOnly Property GroupUsers() As String
        Get
            Return CStr(Me("groupUsers"))
        End Get
    End Property

End Class
End Namespace
