' Plain data holder pairing a RadSvgImage, a text and an integer Seite.
Imports Telerik.WinControls

Namespace UI
Public Class Ergebnismeldung
    Public Property Bild As RadSvgImage
    Public Property Text As String
    Public Property Seite As Integer

End Class

End Namespace
