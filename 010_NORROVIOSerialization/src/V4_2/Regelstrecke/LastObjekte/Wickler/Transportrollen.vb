' Holds the data of a winder's transport rollers for XML serialization: diameter, inertia, roller
' count and a GesamtSystem inertia result.
Imports System.Xml.Serialization
Namespace V4_2.Regelstrecke.LastObjekte.Wickler
    <XmlType("Wickler.Transportrollen")>
    Public Class Transportrollen
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Transportrollen
            End Get
        End Property


        Public Property Durchmesser As TechnischerWert

        Public Property Massenträgheit As TechnischerWert

        ''' <summary>
        ''' Like the diameter and inertia, the roller count is stored as a TechnischerWert rather
        ''' than as an integer.
        ''' </summary>
        Public Property AnzahlTransportrollen As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Wickler.Transportrollen)
        End Function
    End Class
End Namespace
