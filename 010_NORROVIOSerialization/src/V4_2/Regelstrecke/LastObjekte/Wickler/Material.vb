' Holds a winder's material data for XML serialization: web width, material thickness and density.
' LastTyp is fixed to Material, and the V4_1 Wickler.Material type is named as the version it
' upgrades from.
Imports System.Xml.Serialization
Namespace V4_2.Regelstrecke.LastObjekte.Wickler
    <XmlType("Wickler.Material")>
    Public Class Material
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                LastTyp = LastTyp.Material
            End Get
        End Property


        Public Property Bahnbreite As TechnischerWert

        Public Property Materialdicke As TechnischerWert

        Public Property Materialdichte As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Wickler.Material)
        End Function
    End Class
End Namespace
