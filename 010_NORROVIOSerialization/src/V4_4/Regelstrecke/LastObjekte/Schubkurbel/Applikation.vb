' Holds the application data of a Schubkurbel load in the 4.4 format. The values are grouped as
' Kurbel, Schubstange and general geometry and losses, plus two GesamtSystem values. Each public
' read/write property stores exactly what is assigned, so XmlSerializer writes and reads them
' without any calculation or check. The load type is fixed to Applikationsdaten by the class, and
' GetPreviousEntityType ties it to the V4_3 class of the same name.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Schubkurbel
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.Schubkurbel

    ''' <summary>
    ''' The Schubkurbel prefix keeps this XmlType name distinct from the other Applikation classes,
    ''' which have the same simple name.
    ''' </summary>
    <XmlType("Schubkurbel.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' This is a standalone value; the Kurbel and Schubstange groups below each have their own
        ''' set.
        ''' </summary>
        Private _AxialerLastangriffspunkt As TechnischerWert

        ''' <summary>
        ''' The Kurbel group has four members: a length, a mass, an inertia and a Schwerpunkt. The
        ''' Schubstange group below mirrors it member for member, so a change to one group usually
        ''' needs the matching change in the other.
        ''' </summary>
        Private _LängeKurbel As TechnischerWert
        Private _MasseKurbel As TechnischerWert
        Private _MassenträgheitKurbel As TechnischerWert
        ''' <summary>
        ''' The two Schwerpunkt values are the only members typed TechnischerWertMitCheckstate
        ''' rather than TechnischerWert. Code that copies or converts these fields must handle that
        ''' type separately.
        ''' </summary>
        Private _SchwerpunktKurbel As TechnischerWertMitCheckstate

        Private _LängeSchubstange As TechnischerWert
        Private _MasseSchubstange As TechnischerWert
        Private _MassenträgheitSchubstange As TechnischerWert
        ''' <summary>
        ''' This mirrors SchwerpunktKurbel and uses the same TechnischerWertMitCheckstate type.
        ''' </summary>
        Private _SchwerpunktSchubstange As TechnischerWertMitCheckstate

        ''' <summary>
        ''' Neigung, Offset, Wirkungsgrad and Reibung are stored without range checks. Zero or
        ''' out-of-range entries pass through unchanged.
        ''' </summary>
        Private _Neigung As TechnischerWert
        Private _Offset As TechnischerWert
        Private _Wirkungsgrad As TechnischerWert
        Private _Reibung As TechnischerWert

        ''' <summary>
        ''' There are two GesamtSystem values, one tagged MKJK and one tagged MSJS, where the
        ''' Schubkurbel Last and Lastausgleich classes keep only one.
        ''' </summary>
        Private _MassentraegheitGesamtsystemMKJK As GesamtSystem
        Private _MassentraegheitGesamtsystemMSJS As GesamtSystem

        ''' <summary>
        ''' This value is get-only, so XmlSerializer skips it, and it is always Applikationsdaten
        ''' after loading.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert
            Get
                Return _AxialerLastangriffspunkt
            End Get
            Set(Value As TechnischerWert)
                _AxialerLastangriffspunkt = Value
            End Set
        End Property


        Public Property LängeKurbel As TechnischerWert
            Get
                Return _LängeKurbel
            End Get
            Set(Value As TechnischerWert)
                _LängeKurbel = Value
            End Set
        End Property

        Public Property MasseKurbel As TechnischerWert
            Get
                Return _MasseKurbel
            End Get
            Set(Value As TechnischerWert)
                _MasseKurbel = Value
            End Set
        End Property

        Public Property MassenträgheitKurbel As TechnischerWert
            Get
                Return _MassenträgheitKurbel
            End Get
            Set(Value As TechnischerWert)
                _MassenträgheitKurbel = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter parameter is written in lower case here, unlike most setters in these files.
        ''' Visual Basic treats identifiers case-insensitively, so this has no effect.
        ''' </summary>
        Public Property SchwerpunktKurbel As TechnischerWertMitCheckstate
            Get
                Return _SchwerpunktKurbel
            End Get
            Set(value As TechnischerWertMitCheckstate)
                _SchwerpunktKurbel = value
            End Set
        End Property


        Public Property LängeSchubstange As TechnischerWert
            Get
                Return _LängeSchubstange
            End Get
            Set(Value As TechnischerWert)
                _LängeSchubstange = Value
            End Set
        End Property

        Public Property MasseSchubstange As TechnischerWert
            Get
                Return _MasseSchubstange
            End Get
            Set(Value As TechnischerWert)
                _MasseSchubstange = Value
            End Set
        End Property

        Public Property MassenträgheitSchubstange As TechnischerWert
            Get
                Return _MassenträgheitSchubstange
            End Get
            Set(Value As TechnischerWert)
                _MassenträgheitSchubstange = Value
            End Set
        End Property

        Public Property SchwerpunktSchubstange As TechnischerWertMitCheckstate
            Get
                Return _SchwerpunktSchubstange
            End Get
            Set(value As TechnischerWertMitCheckstate)
                _SchwerpunktSchubstange = value
            End Set
        End Property

        Public Property Neigung As TechnischerWert
            Get
                Return _Neigung
            End Get
            Set(Value As TechnischerWert)
                _Neigung = Value
            End Set
        End Property

        Public Property Offset As TechnischerWert
            Get
                Return _Offset
            End Get
            Set(Value As TechnischerWert)
                _Offset = Value
            End Set
        End Property

        Public Property Wirkungsgrad As TechnischerWert
            Get
                Return _Wirkungsgrad
            End Get
            Set(value As TechnischerWert)
                _Wirkungsgrad = value
            End Set
        End Property

        Public Property Reibung As TechnischerWert
            Get
                Return _Reibung
            End Get
            Set(value As TechnischerWert)
                _Reibung = value
            End Set
        End Property

        Public Property MassentraegheitGesamtsystemMKJK As GesamtSystem
            Get
                Return _MassentraegheitGesamtsystemMKJK
            End Get
            Set(Value As GesamtSystem)
                _MassentraegheitGesamtsystemMKJK = Value
            End Set
        End Property

        Public Property MassentraegheitGesamtsystemMSJS As GesamtSystem
            Get
                Return _MassentraegheitGesamtsystemMSJS
            End Get
            Set(Value As GesamtSystem)
                _MassentraegheitGesamtsystemMSJS = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns V4_3 Schubkurbel.Applikation as the predecessor of this class, fully qualified
        ''' because both versions use the same class name.
        ''' </summary>
        Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Schubkurbel.Applikation)
        End Function

    End Class

End Namespace
