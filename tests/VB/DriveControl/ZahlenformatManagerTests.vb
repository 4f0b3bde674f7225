Imports System.Globalization
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports Einheit = NORROVIO.DriveControl.Entities.Einheit

Namespace DriveControl

    ''' <summary>Formatting numbers for display and input, and checking typed input.</summary>
    Public Class ZahlenformatManagerTests

        Private Shared ReadOnly Deutsch As New ZahlenformatManager(False, "."c, ","c)

        Private Shared Function Format() As NumberFormatInfo
            Return ZahlenformatManager.GetEffektivesZahlenFormat(False, "."c, ","c)
        End Function

        <Fact>
        Public Sub Formats_WithOwnSeparatorsAndDecimalsByMagnitude()
            Assert.Equal("1.235", Deutsch.GetZahlFormatiert(1234.56))
            Assert.Equal("12,35", Deutsch.GetZahlFuerEingabeFormatiert(12.3456))
            Assert.Equal("0,1235", Deutsch.GetZahlFormatiert(0.123456))
            Assert.Equal("1235", Deutsch.GetZahlFuerEingabeFormatiert(1234.5))
        End Sub

        <Fact>
        Public Sub FormatsValueWithUnitText()
            Dim nm As New Einheit With {.Einheit = "Nm", .a1 = 1}

            Assert.Equal("2.500 Nm", Deutsch.GetZahlMitEinheitFormatiert(New TechnischerWert(2500, nm, Maß.Drehmoment)))
        End Sub

        <Theory>
        <InlineData("12,3", "4"c, 4, 0, True)>
        <InlineData("12,34", "5"c, 5, 0, False)>
        <InlineData("1.234", "5"c, 5, 0, True)>
        <InlineData("", "-"c, 0, 0, True)>
        <InlineData("12", "x"c, 2, 0, False)>
        <InlineData("99", "9"c, 0, 2, True)>
        Public Sub IsValidDecimalNumber_ChecksTheTextAfterTheKey(text As String, zeichen As Char, cursor As Integer, auswahl As Integer, erwartet As Boolean)
            Assert.Equal(erwartet, ZahlenformatManager.IsValidDecimalNumber(text, zeichen, cursor, auswahl, 2, Nothing, Format()))
        End Sub

        <Fact>
        Public Sub IsValidDecimalNumber_RejectsAboveMaximumAndHandlesBackspace()
            Assert.False(ZahlenformatManager.IsValidDecimalNumber("10", "1"c, 2, 0, 2, 100D, Format()))
            Assert.True(ZahlenformatManager.IsValidDecimalNumber("1000", ChrW(8), 4, 0, 2, 100D, Format()))
        End Sub

    End Class

End Namespace
