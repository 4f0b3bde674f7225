' Contract for IP address matchers: their text form, whether they are a wildcard, and Fits to test
' an IPAddress against them.
Imports System.Net
Imports Nova.Utility

Namespace IP

  <CodeDescription(2006, 11, 29, "jdoe", "Schnittstelle für Vergleiche und Abfragen auf Nova.IP-Objekte")> _
  Public Interface IIpCompare

    ReadOnly Property Text() As String

    Function Fits(ByVal pIpAddress As Net.IPAddress) As Boolean

    ReadOnly Property IsWildcard() As Boolean

  End Interface

End Namespace
