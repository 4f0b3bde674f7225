' Describes the drive roller of a winder in version 5 by diameter, inertia and mass plus an
' inertia summary; the upgrade from version 4.4 uses the type returned below.
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace V5.Regelstrecke.LastObjekte.Wickler

    <Xml.Serialization.XmlType("Wickler.Antriebswalze")>
    Public Class Antriebswalze
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Antriebswalze
            End Get
        End Property

        Public Property Durchmesser As TechnischerWert
        Public Property Massenträgheit As TechnischerWert
        Public Property Masse As TechnischerWert

        ''' <summary>
        ''' Summary object from the inertia calculator namespace, kept next to the raw values above.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As GesamtSystem

#Region "Deserialisierung Prev4_4 -> Prev5"

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Wickler.Antriebswalze)
        End Function

#End Region

    End Class

End Namespace
