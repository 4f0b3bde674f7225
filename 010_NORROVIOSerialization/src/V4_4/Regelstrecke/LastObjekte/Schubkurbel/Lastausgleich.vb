' Holds the load-compensation data of a Schubkurbel drive for the 4.4 format. It describes a
' compensating mass by its mass, its own inertia, its distance from the Kurbel pivot and its
' angle, plus one GesamtSystem. Each value sits behind a plain read/write property that stores
' what is assigned, so XmlSerializer can write and read it back. The load type is fixed to
' Lastausgleich, and GetPreviousEntityType links to the V4_3 counterpart.
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Schubkurbel
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.Schubkurbel

    ''' <summary>
    ''' The Schubkurbel prefix keeps this XmlType name apart from RitzelZahnstange.Lastausgleich,
    ''' which has the same simple class name.
    ''' </summary>
    <XmlType("Schubkurbel.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt

        ''' <summary>
        ''' These four values describe one compensating mass and only make sense together. This
        ''' class stores them independently, with no check that they agree.
        ''' </summary>
        Private _AusgleichsmasseKurbel As TechnischerWert
        Private _MassenträgheitAusgleichsmasse As TechnischerWert
        ''' <summary>
        ''' A zero distance or an unset angle is stored as given. Any consequence is left to the
        ''' code that reads these values.
        ''' </summary>
        Private _AbstandAusgleichsmasseKurbeldrehpunkt As TechnischerWert
        Private _WinkelAusgleichsmasseKurbel As TechnischerWert

        ''' <summary>
        ''' There is one GesamtSystem for the whole compensation, matching the single-value pattern
        ''' of the other Lastausgleich and Last classes.
        ''' </summary>
        Private _MassentraegheitGesamtsystem As GesamtSystem

        ''' <summary>
        ''' This value is get-only, so XmlSerializer skips it, and it is always Lastausgleich after
        ''' loading.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Lastausgleich
            End Get
        End Property

        Public Property AusgleichsmasseKurbel As TechnischerWert
            Get
                Return _AusgleichsmasseKurbel
            End Get
            Set(Value As TechnischerWert)
                _AusgleichsmasseKurbel = Value
            End Set
        End Property

        Public Property MassenträgheitAusgleichsmasse As TechnischerWert
            Get
                Return _MassenträgheitAusgleichsmasse
            End Get
            Set(Value As TechnischerWert)
                _MassenträgheitAusgleichsmasse = Value
            End Set
        End Property

        Public Property AbstandAusgleichsmasseKurbeldrehpunkt As TechnischerWert
            Get
                Return _AbstandAusgleichsmasseKurbeldrehpunkt
            End Get
            Set(Value As TechnischerWert)
                _AbstandAusgleichsmasseKurbeldrehpunkt = Value
            End Set
        End Property

        Public Property WinkelAusgleichsmasseKurbel As TechnischerWert
            Get
                Return _WinkelAusgleichsmasseKurbel
            End Get
            Set(Value As TechnischerWert)
                _WinkelAusgleichsmasseKurbel = Value
            End Set
        End Property

        Public Property MassentraegheitGesamtsystem As GesamtSystem
            Get
                Return _MassentraegheitGesamtsystem
            End Get
            Set(Value As GesamtSystem)
                _MassentraegheitGesamtsystem = Value
            End Set
        End Property

        ''' <summary>
        ''' Names V4_3 Schubkurbel.Lastausgleich as the predecessor type. It is fully qualified
        ''' because several namespaces declare a Lastausgleich class.
        ''' </summary>
        Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Schubkurbel.Lastausgleich)
        End Function

    End Class

End Namespace
