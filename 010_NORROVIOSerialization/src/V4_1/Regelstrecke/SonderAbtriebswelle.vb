Namespace V4_1.Regelstrecke
''' <summary>
''' Custom output shaft; every length is a technical value in a length unit.
''' </summary>
Public Class SonderAbtriebswelle
    Inherits EntityBase

    Public Property Aktiv As Boolean
    Public Property L3 As TechnischerWert
    Public Property L4 As TechnischerWert
    Public Property L5 As TechnischerWert
    Public Property L6 As TechnischerWert
    Public Property D3 As TechnischerWert
    Public Property D4 As TechnischerWert
    Public Property R As TechnischerWert
    Public Property B As TechnischerWert
    Public Property Werkstoff As String

End Class
End Namespace
