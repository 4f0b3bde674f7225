' Marked obsolete; describes a named text resource with a settable culture and a check whether a
' given text name exists.
Imports System
Imports System.Globalization

Namespace Language

  <Obsolete("Es ist die Nova.Web.Language.V2 zu verwenden.")> _
  Public Interface IResource

    Property Culture() As CultureInfo

    Property Name() As String

    ReadOnly Property Exists(ByVal pstrTextName As String) As Boolean

  End Interface

End Namespace
