' Describes the wound material of a winder in version 5 by web width, thickness and density, and
' names the version 4.4 material class it is upgraded from.
Namespace V5.Regelstrecke.LastObjekte.Wickler

    <Xml.Serialization.XmlType("Wickler.Material")>
    Public Class Material
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Material
            End Get
        End Property

        Public Property Bahnbreite As TechnischerWert
        Public Property Materialdicke As TechnischerWert
        Public Property Materialdichte As TechnischerWert

#Region "Deserialisierung Prev4_4 -> Prev5"

        ''' <summary>
        ''' There is no fill override here, so upgrading relies on the inherited copy alone.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Wickler.Material)
        End Function

#End Region

    End Class

End Namespace
