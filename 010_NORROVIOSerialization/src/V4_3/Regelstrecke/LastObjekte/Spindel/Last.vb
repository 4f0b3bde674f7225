' Holds the load values of a Spindel as a version 4.3 serializable object: two TechnischerWert
' properties and one GesamtSystem, all plain field wrappers. It reports LastTyp.Last and names the
' V4_2 Spindel.Last as its previous entity type.
Namespace V4_3.Regelstrecke.LastObjekte.Spindel
    ''' <summary>
    ''' The Spindel prefix keeps this XML type distinct from Wickler.Last, which has the same class
    ''' name.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Spindel.Last")> _
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As NORROVIO.Serialization.LastTyp
            Get
                ' This is the same category Wickler.Last returns. It is read-only, so it is not
                ' written to the XML.
                Return NORROVIO.Serialization.LastTyp.Last
            End Get
        End Property

        Private _MasseLast As TechnischerWert
        Public Property MasseLast() As TechnischerWert
            Get
                Return Me._MasseLast
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._MasseLast = Value
            End Set
        End Property

        Private _ZusätzlicheProzesskraft As TechnischerWert
        Public Property ZusätzlicheProzesskraft() As TechnischerWert
            Get
                Return Me._ZusätzlicheProzesskraft
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._ZusätzlicheProzesskraft = Value
            End Set
        End Property

        Private _MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystem() As MassentraegheitsRechner.GesamtSystem
            Get
                Return Me._MassentraegheitGesamtsystem
            End Get
            Set(ByVal Value As MassentraegheitsRechner.GesamtSystem)
                Me._MassentraegheitGesamtsystem = Value
            End Set
        End Property
        ''' <summary>
        ''' This points at the V4_2 class with the matching path. Moving or renaming that class
        ''' breaks this link.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.Spindel.Last)
        End Function
    End Class
End Namespace
