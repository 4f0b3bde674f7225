Imports System.Runtime.CompilerServices
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities

Namespace Extensions
    Public Module DoubleExtensions


        ''' <summary>
        ''' No conversion happens: wert is taken as already being in the calculation unit that the
        ''' unit system holds for massID.
        ''' </summary>
        <Extension()>
        Public Function ToTechnischerWert(wert As Double, massID As Einheiten.Maß) As TechnischerWert

            Dim einheit As Einheit = Einheiten.Einheitensystem.Instance.GetKalkEinheit(massID)
            Return New TechnischerWert(wert, einheit, massID)
        End Function


        ''' <summary>
        ''' Use this overload when the number is in another unit; the given unit is passed on
        ''' unchanged.
        ''' </summary>
        <Extension()>
        Public Function ToTechnischerWert(wert As Double, einheit As Einheit, massId As Einheiten.Maß) As TechnischerWert

            Return New TechnischerWert(wert, einheit, massId)
        End Function


        ' Gleicher Code in MathTools. Bitte dort ändern!
        <Extension()>
        Public Function ToZeroIfInfinityOrNaN(value As Double) As Double
            'Excel Flaggt[1] die Fehlerfälle "nicht teilbar durch Null" und "Unendliches Ergebnis" über
            ' die Begriffe Infinity und NaN = Not a Number. Behandlung in Excel muss immer explizit erfolgen.
            'So wurden diese Werte bei der Auswertung in der Bestimmung verwendet, was zu fehlerhaften
            'Verläufen der GWertkurve führte.

            ' Da in der sofortigen Auswertung und Anzeige immer 0 als Rückgabewert definiert ist, wird sobald Infinity oder NaN hier
            'zurückgegeben wird 0 daraus. Exemplarisch bei der Kennlinie und Auslegung und in der Bestimmung angepasst.
            Return If(Double.IsInfinity(value) OrElse Double.IsNaN(value), 0, value)
        End Function

        ''' <summary>
        ''' The value rounded to the decimals an input field shows (ZahlenformatManager).
        ''' </summary>
        <Extension()>
        Public Function GetEingabezahlGerundet(value As Double) As Double
            Return ZahlenformatManager.GetEingabezahlGerundet(value)
        End Function

    End Module
End Namespace
