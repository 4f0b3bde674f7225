' Represents the configuration group that holds the globalExceptionHandler section. Its
' constructor records its own type string as full type name plus assembly simple name.
Imports System.Configuration
Imports Nova.Web.Modules

Public Class NovaWebSectionGroup
    Inherits ConfigurationSectionGroup

    Public Sub New()
        Me.Type = Me.GetType().FullName & ", " & Me.GetType().Assembly.GetName().Name
    End Sub

    <ConfigurationProperty("globalExceptionHandler")>
    Public ReadOnly Property GlobalExceptionHandler() As GlobalExceptionHandlerSection
        Get
            Return Me.Sections("globalExceptionHandler")
        End Get
    End Property

End Class
