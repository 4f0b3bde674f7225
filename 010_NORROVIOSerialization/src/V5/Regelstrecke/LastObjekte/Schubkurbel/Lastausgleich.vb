' Describes the counterweight load of a crank mechanism in the version 5 format with four
' technical values and an inertia summary, and names the version 4.4 class it is upgraded from.
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace V5.Regelstrecke.LastObjekte.Schubkurbel

    <Xml.Serialization.XmlType("Schubkurbel.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Lastausgleich
            End Get
        End Property

        Public Property AusgleichsmasseKurbel As TechnischerWert
        Public Property MassenträgheitAusgleichsmasse As TechnischerWert
        Public Property AbstandAusgleichsmasseKurbeldrehpunkt As TechnischerWert
        Public Property WinkelAusgleichsmasseKurbel As TechnischerWert

        Public Property MassentraegheitGesamtsystem As GesamtSystem

#Region "Deserialisierung Prev4_4 -> Prev5"

        ''' <summary>
        ''' The upgrade step uses the version 4.4 counterweight class as its source type, and no
        ''' fill override follows.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Schubkurbel.Lastausgleich)
        End Function

#End Region

    End Class

End Namespace
