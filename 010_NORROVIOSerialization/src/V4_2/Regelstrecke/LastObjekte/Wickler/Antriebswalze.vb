' Describes a winder's drive roller as a V4_2 load object for XML serialization, with diameter,
' inertia, mass and a GesamtSystem inertia result.
Imports System.Xml.Serialization
Namespace V4_2.Regelstrecke.LastObjekte.Wickler
    <XmlType("Wickler.Antriebswalze")>
    Public Class Antriebswalze
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                ' Assigning to the property name is VB's implicit return, so the getter always
                ' yields Antriebswalze.
                LastTyp = LastTyp.Antriebswalze
            End Get
        End Property


        Public Property Durchmesser As TechnischerWert

        Public Property Massenträgheit As TechnischerWert

        Public Property Masse As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Wickler.Antriebswalze)
        End Function
    End Class
End Namespace
