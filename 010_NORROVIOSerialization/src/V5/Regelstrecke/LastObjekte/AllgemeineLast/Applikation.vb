' Holds application data for a general load and can be upgraded from its V4_4 counterpart. On
' upgrade the base fill runs first, then Torsionssteifigkeit receives a fixed default.
Imports System.Xml.Serialization

Namespace V5.Regelstrecke.LastObjekte.AllgemeineLast
    ''' <summary>
    ''' The XmlType name keeps this class apart from the other Applikation classes in the serialized
    ''' XML, since they share the same short class name.
    ''' </summary>
    <XmlType("AllgemeineLast.Applikation")>
    Public Class Applikation : Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property RadialerLastangriffspunkt As TechnischerWert
        Public Property Torsionssteifigkeit As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.AllgemeineLast.Applikation)
        End Function

        ''' <summary>
        ''' The assignment comes after the base call, so unit ID 2 with value 1000.0 is the final
        ''' value whatever the base fill set.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)

            ' Torsionssteifigkeit is a new feature, so put in some value
            Torsionssteifigkeit = New TechnischerWert With {.EinheitenID = 2, .Wert = 1000.0}
        End Sub
    End Class

End Namespace
