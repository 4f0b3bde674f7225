' Holds a winder's load for XML serialization: the pulling force and its reduction by the
' transport rollers. LastTyp is fixed to Last, and the V4_1 Wickler.Last type is named as the
' previous version.
Imports System.Xml.Serialization
Namespace V4_2.Regelstrecke.LastObjekte.Wickler
    <XmlType("Wickler.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                LastTyp = LastTyp.Last
            End Get
        End Property


        Public Property Zugkraft As TechnischerWert

        Public Property ZugkraftreduzierungTransportrollen As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Wickler.Last)
        End Function
    End Class
End Namespace
