' Stores the material web data of a Wickler, three TechnischerWert values, as a 4.3 serializable
' object. It reports LastTyp.Material and points to the V4_2 Material class as its predecessor.
Namespace V4_3.Regelstrecke.LastObjekte.Wickler
    <System.Xml.Serialization.XmlType("Wickler.Material")> _
    Public Class Material
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As NORROVIO.Serialization.LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Material
            End Get
        End Property

        ''' <summary>
        ''' Each value starts as Nothing and is left out of the XML until assigned. The class does
        ''' no unit conversion or range check.
        ''' </summary>
        Private _Bahnbreite As TechnischerWert
        Public Property Bahnbreite() As TechnischerWert
            Get
                Return Me._Bahnbreite
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Bahnbreite = Value
            End Set
        End Property

        Private _Materialdicke As TechnischerWert
        Public Property Materialdicke() As TechnischerWert
            Get
                Return Me._Materialdicke
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Materialdicke = Value
            End Set
        End Property

        Private _Materialdichte As TechnischerWert
        Public Property Materialdichte() As TechnischerWert
            Get
                Return Me._Materialdichte
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Materialdichte = Value
            End Set
        End Property

        ''' <summary>
        ''' The V4_2 type named here must exist under the matching namespace path.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.Wickler.Material)
        End Function
    End Class
End Namespace
