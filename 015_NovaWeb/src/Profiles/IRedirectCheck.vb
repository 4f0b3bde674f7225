' Read-only contract through which an implementer exposes an Exists flag, a Checked flag and a Url
' string for a redirect check.
Imports Nova.Utility

Namespace Profiles
  <CodeDescription(2006, 11, 14, "devuser", "Schnittstelle für Objekte, welche eine Prüfung über ein redirect machen müssen", Nothing)> _
    Public Interface IRedirectCheck

        ReadOnly Property Exists() As Boolean

        ReadOnly Property Checked() As Boolean

        ReadOnly Property Url() As String

    End Interface
End Namespace
