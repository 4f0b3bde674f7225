' Stores application data of a spindle drive for version 5 files, with three separate inertia
' summaries, and supplies the version 4.4 type for upgrading. The upgrade first runs the inherited
' fill and then sets linear stiffness to a fixed value.
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace V5.Regelstrecke.LastObjekte.Spindel

    <Xml.Serialization.XmlType("Spindel.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' The winder application class returns this same type value, so the type alone does not
        ''' tell which mechanism a record belongs to.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property Gewindesteigung As TechnischerWert
        Public Property Durchmesser As TechnischerWert
        Public Property Massenträgheit As TechnischerWert
        Public Property ReibkoeffizientSpindelUmlaufmutter As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property MasseTisch As TechnischerWert
        Public Property Ausgleichsmasse As TechnischerWert
        Public Property Reibmoment As TechnischerWert
        Public Property Reibkoeffizient As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Linearsteifigkeit As TechnischerWert
        Public Property MassentraegheitGesamtsystemJS As GesamtSystem
        Public Property MassentraegheitGesamtsystemMT As GesamtSystem
        Public Property MassentraegheitGesamtsystemMC As GesamtSystem

#Region "Deserialisierung Prev4_4 -> Prev5"

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Spindel.Applikation)
        End Function

        ''' <summary>
        ''' The base call runs first, so the assignment below wins over anything it set; every
        ''' upgraded record gets unit ID 1 with value 1000000000, whatever the old data held.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(ByVal previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)

            Linearsteifigkeit = New TechnischerWert With {.EinheitenID = 1, .Wert = 1000000000}
        End Sub

#End Region

    End Class

End Namespace
