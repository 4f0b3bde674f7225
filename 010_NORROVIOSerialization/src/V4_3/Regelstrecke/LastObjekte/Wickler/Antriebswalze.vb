' Stores the data of a Wickler Antriebswalze for version 4.3 files. It has three TechnischerWert
' values and one GesamtSystem, each a field wrapper that starts as Nothing and is left out of the
' XML while unset. It reports LastTyp.Antriebswalze and names the V4_2 class of the same name as
' its predecessor.
Namespace V4_3.Regelstrecke.LastObjekte.Wickler
    <System.Xml.Serialization.XmlType("Wickler.Antriebswalze")> _
    Public Class Antriebswalze
        Inherits LastObjekt

        ''' <summary>
        ''' The category is fixed by the class and computed on each call. As a read-only property it
        ''' is not serialized.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp() As NORROVIO.Serialization.LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Antriebswalze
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
        ''' Masse and Massenträgheit are stored independently. Neither is recalculated when the
        ''' other changes.
        ''' </summary>
        Private _Masse As TechnischerWert
        Public Property Masse() As TechnischerWert
            Get
                Return Me._Masse
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Masse = Value
            End Set
        End Property

        ''' <summary>
        ''' This is the only GesamtSystem slot in this class, unlike Spindel.Applikation, which
        ''' carries three.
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
        ''' Returns the V4_2 Antriebswalze type as the previous entity type.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.Wickler.Antriebswalze)
        End Function

    End Class
End Namespace
