' Describes the Transportrollen of a Wickler for version 4.3 files. It has three TechnischerWert
' values and one GesamtSystem, each a direct field wrapper. It reports LastTyp.Transportrollen and
' names the V4_2 class of the same name as its predecessor.
Namespace V4_3.Regelstrecke.LastObjekte.Wickler
    <System.Xml.Serialization.XmlType("Wickler.Transportrollen")> _
    Public Class Transportrollen
        Inherits LastObjekt

        ''' <summary>
        ''' The value is fixed by the class and not stored in the XML, because the property has no
        ''' setter.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp() As NORROVIO.Serialization.LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Transportrollen
            End Get
        End Property

        Private _Durchmesser As TechnischerWert
        Public Property Durchmesser() As TechnischerWert
            Get
                Return Me._Durchmesser
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Durchmesser = Value
            End Set
        End Property

        Private _Massenträgheit As TechnischerWert
        Public Property Massenträgheit() As TechnischerWert
            Get
                Return Me._Massenträgheit
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Massenträgheit = Value
            End Set
        End Property

        ''' <summary>
        ''' The roll count is held as a TechnischerWert, not as an integer, so it is serialized in
        ''' the same shape as the measured values beside it.
        ''' </summary>
        Private _AnzahlTransportrollen As TechnischerWert
        Public Property AnzahlTransportrollen() As TechnischerWert
            Get
                Return Me._AnzahlTransportrollen
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._AnzahlTransportrollen = Value
            End Set
        End Property

        ''' <summary>
        ''' The GesamtSystem is kept next to the per-roll values. Nothing here multiplies
        ''' Massenträgheit by AnzahlTransportrollen to fill it.
        ''' </summary>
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
        ''' Returns the V4_2 Transportrollen type as the previous entity type.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.Wickler.Transportrollen)
        End Function

    End Class
End Namespace
