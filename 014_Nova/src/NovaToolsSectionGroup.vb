' Configuration section group that exposes the "authorization" section as an AuthorizationSection.
' Its Type is set to the full class name plus the assembly's simple name.
Imports Nova.Authorization
Imports System.Configuration
Public Class NovaToolsSectionGroup
  Inherits ConfigurationSectionGroup
  Public Sub New()
    Me.Type = Me.GetType.FullName & ", " & Me.GetType.Assembly.GetName.Name
  End Sub

  <ConfigurationProperty("authorization")>
  Public ReadOnly Property Authorization As AuthorizationSection
    Get
      Return CType(Me.Sections("authorization"), AuthorizationSection)
    End Get
  End Property

End Class
