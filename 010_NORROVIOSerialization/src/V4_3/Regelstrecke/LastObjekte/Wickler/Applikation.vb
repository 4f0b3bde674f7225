' Holds the 4.3 application settings of a Wickler load for XML serialization. Three properties use
' types from the DriveControl library, and the rest are TechnischerWert values plus one
' GesamtSystem. Every property simply stores and returns its field. LastTyp marks the object as
' Applikationsdaten, and GetPreviousEntityType names the V4_2 Wickler.Applikation as its
' predecessor.
Namespace V4_3.Regelstrecke.LastObjekte.Wickler
    ''' <summary>
    ''' The Wickler prefix separates this XML type from Spindel.Applikation. Without it,
    ''' XmlSerializer would see two types named Applikation in one namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Wickler.Applikation")> _
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' Spindel.Applikation returns this same value, so code that needs to tell the two apart
        ''' must check the class, not LastTyp.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp() As NORROVIO.Serialization.LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' Wickelart and Wickelrichtung take their types from the DriveControl Wickler class
        ''' instead of this serialization namespace. Any change to those types also changes what
        ''' this file writes and can read.
        ''' </summary>
        Private _Wickelart As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt
        Public Property Wickelart() As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt
            Get
                Return Me._Wickelart
            End Get
            Set(ByVal Value As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt)
                Me._Wickelart = Value
            End Set
        End Property

        Private _Wickelrichtung As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung
        Public Property Wickelrichtung() As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung
            Get
                Return Me._Wickelrichtung
            End Get
            Set(ByVal Value As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung)
                Me._Wickelrichtung = Value
            End Set
        End Property

        ''' <summary>
        ''' BewegungsTyp comes from the DriveControl Einstellungen settings, the same place
        ''' EnddurchmesserRolle gets its selection type from.
        ''' </summary>
        Private _Bewegung As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
        Public Property Bewegung() As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
            Get
                Return Me._Bewegung
            End Get
            Set(ByVal Value As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp)
                Me._Bewegung = Value
            End Set
        End Property

        ''' <summary>
        ''' From here on, each TechnischerWert starts as Nothing and is omitted from the XML until
        ''' set. None of these values is validated or derived from another here.
        ''' </summary>
        Private _AxialerLastangriffspunkt As TechnischerWert
        Public Property AxialerLastangriffspunkt() As TechnischerWert
            Get
                Return Me._AxialerLastangriffspunkt
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._AxialerLastangriffspunkt = Value
            End Set
        End Property

        Private _Kerndurchmesser As TechnischerWert
        Public Property Kerndurchmesser() As TechnischerWert
            Get
                Return Me._Kerndurchmesser
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Kerndurchmesser = Value
            End Set
        End Property

        Private _Startdurchmesser As TechnischerWert
        Public Property Startdurchmesser() As TechnischerWert
            Get
                Return Me._Startdurchmesser
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Startdurchmesser = Value
            End Set
        End Property

        ''' <summary>
        ''' The Wickelkern inertia and mass are separate values. Setting one does not update the
        ''' other.
        ''' </summary>
        Private _MassenträgheitWickelkern As TechnischerWert
        Public Property MassenträgheitWickelkern() As TechnischerWert
            Get
                Return Me._MassenträgheitWickelkern
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._MassenträgheitWickelkern = Value
            End Set
        End Property

        Private _MasseWickelkern As TechnischerWert
        Public Property MasseWickelkern() As TechnischerWert
            Get
                Return Me._MasseWickelkern
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._MasseWickelkern = Value
            End Set
        End Property

        Private _Neigung As TechnischerWert
        Public Property Neigung() As TechnischerWert
            Get
                Return Me._Neigung
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Neigung = Value
            End Set
        End Property

        Private _Wirkungsgrad As TechnischerWert
        Public Property Wirkungsgrad() As TechnischerWert
            Get
                Return Me._Wirkungsgrad
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Wirkungsgrad = Value
            End Set
        End Property

        ''' <summary>
        ''' This is a single GesamtSystem slot, stored like the others without any calculation in
        ''' this class.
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
        ''' Names the V4_2 Wickler.Applikation as the type this class follows.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.Wickler.Applikation)
        End Function
    End Class
End Namespace
