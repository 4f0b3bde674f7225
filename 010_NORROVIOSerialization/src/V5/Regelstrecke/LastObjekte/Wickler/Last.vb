' Holds web tension and its reduction by transport rollers for a winder load in version 5, with
' the version 4.4 class as upgrade source.
Namespace V5.Regelstrecke.LastObjekte.Wickler

    <Xml.Serialization.XmlType("Wickler.Last")>
    Public Class Last
        Inherits LastObjekt

        ''' <summary>
        ''' The spindle load class returns this same type value.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property Zugkraft As TechnischerWert
        Public Property ZugkraftreduzierungTransportrollen As TechnischerWert

#Region "Deserialisierung Prev4_4 -> Prev5"

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Wickler.Last)
        End Function

#End Region

    End Class

End Namespace
