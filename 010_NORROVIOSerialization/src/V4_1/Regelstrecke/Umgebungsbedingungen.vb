Namespace V4_1.Regelstrecke
''' <summary>
''' Ambient conditions: three temperatures and the installation altitude.
''' </summary>
Public Class Umgebungsbedingungen
    Inherits EntityBase

    Public Property TemperaturUmgebung As TechnischerWert
    Public Property TemperaturGetriebe As TechnischerWert
    Public Property GetriebeStarttemperatur As TechnischerWert
    Public Property Aufstellhöhe As TechnischerWert

End Class
End Namespace
