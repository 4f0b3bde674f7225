' Holds the tensile load values of a Wickler, two TechnischerWert properties, for version 4.3 XML
' files. It reports LastTyp.Last and names the V4_2 Wickler.Last as its predecessor.
Namespace V4_3.Regelstrecke.LastObjekte.Wickler
    ''' <summary>
    ''' The prefix keeps this XML type distinct from Spindel.Last.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Wickler.Last")> _
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As NORROVIO.Serialization.LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Last
            End Get
        End Property

        Private _Zugkraft As TechnischerWert
        Public Property Zugkraft() As TechnischerWert
            Get
                Return Me._Zugkraft
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Zugkraft = Value
            End Set
        End Property

        ''' <summary>
        ''' This is stored beside Zugkraft, and nothing in this class subtracts it or combines the
        ''' two.
        ''' </summary>
        Private _ZugkraftreduzierungTransportrollen As TechnischerWert
        Public Property ZugkraftreduzierungTransportrollen() As TechnischerWert
            Get
                Return Me._ZugkraftreduzierungTransportrollen
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._ZugkraftreduzierungTransportrollen = Value
            End Set
        End Property

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.Wickler.Last)
        End Function
    End Class
End Namespace
