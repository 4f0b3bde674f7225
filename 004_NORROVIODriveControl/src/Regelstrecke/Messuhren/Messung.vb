' Plain data holder for one measured value with its unit, language code, symbol and unit text.
Imports NORROVIO.DriveControl.Einheiten

Namespace Regelstrecke.Messuhren
    Public Class Messung

        Public Property Wert() As Double
        Public Property MassID() As Maß
        Public Property SprachCode() As String
        Public Property Kurzzeichen() As String
        Public Property Einheit() As String
        Public Sub New()
        End Sub
    End Class
End Namespace
