Imports NORROVIO.DriveControl.Entities

Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Ein Getriebelager an seinem Einbauort, wie es LagerLebensdauerRechner auslegt: die Daten aus
    ''' Getriebe_Lager, der Korrekturfaktor der Lebensdauer und die Ergebnisse.
    ''' </summary>
    Public Class Lager

        Public Sub New(lagerort As LagerLebensdauerRechner.Lagerort)
            Me.Lagerort = lagerort
        End Sub

        Public ReadOnly Property Lagerort As LagerLebensdauerRechner.Lagerort

        Public Property Daten As GetriebeLager
        Public Property Korrektur As Double = 1

        ''' <summary>Lebensdauer L10h in h.</summary>
        Public Property L10h As Double
        Public Property MittlereDrehzahl As Double
        Public Property MittlereRadialkraft As Double
        Public Property MittlereAxialkraft As Double
        ''' <summary>Statische Tragsicherheit C0/P0.</summary>
        Public Property S0 As Double

    End Class

End Namespace
