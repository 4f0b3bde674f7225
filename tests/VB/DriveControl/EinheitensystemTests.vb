Imports NORROVIO.DriveControl.Einheiten
Imports Einheit = NORROVIO.DriveControl.Entities.Einheit

Namespace DriveControl

    ''' <summary>Converting values between units with the coefficients of the Einheiten table.</summary>
    Public Class EinheitensystemTests

        Private Shared Function NeueEinheit(groesse As Short, id As Short, text As String, a1 As Double, a0 As Double) As Einheit
            Return New Einheit With {.PhysikalischeGroessenID = groesse, .EinheitenID = id, .Einheit = text, .a1 = a1, .a0 = a0}
        End Function

        <Fact>
        Public Sub Umrechnen_ConvertsThroughFactorAndOffset()
            Dim grad = NeueEinheit(13, 2, "°C", 1, 273.15)
            Dim fahrenheit = NeueEinheit(13, 3, "°F", 5 / 9, 255.3722222)
            Dim wert As New TechnischerWert(100, grad, Maß.Temperatur)

            Dim ergebnis = Einheitensystem.Instance.Umrechnen(wert, fahrenheit, Maß.Temperatur)

            Assert.Equal(212.0, ergebnis.Wert, 3)
            Assert.Same(fahrenheit, ergebnis.Einheit)
            Assert.Equal(100.0, wert.Wert)
        End Sub

        <Theory>
        <InlineData(1.0, 3.0, 0.3333333)>
        <InlineData(10.0, 3.0, 3.333333)>
        <InlineData(1000.0, 3.0, 333.3333)>
        <InlineData(-1000.0, 3.0, -333.3333333)>
        Public Sub Umrechnen_RoundsByMagnitude(wert As Double, faktor As Double, erwartet As Double)
            Dim basis = NeueEinheit(5, 1, "s", 1, 0)
            Dim ziel = NeueEinheit(5, 2, "x", faktor, 0)

            Dim ergebnis = Einheitensystem.Instance.Umrechnen(New TechnischerWert(wert, basis, Maß.Zeit), ziel, Maß.Zeit)

            Assert.Equal(erwartet, ergebnis.Wert)
        End Sub

        <Fact>
        Public Sub Umrechnen_RejectsUnitsOfAnotherQuantity()
            Dim sekunde = NeueEinheit(5, 1, "s", 1, 0)
            Dim meter = NeueEinheit(1, 1, "m", 1, 0)

            Assert.Throws(Of InvalidOperationException)(Sub() Einheitensystem.Instance.Umrechnen(1.0, sekunde, meter))
        End Sub

    End Class

End Namespace
