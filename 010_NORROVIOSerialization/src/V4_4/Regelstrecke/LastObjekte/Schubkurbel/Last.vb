' Holds the load values of a Schubkurbel drive for the 4.4 format: a load mass, a thrust force and
' one GesamtSystem. Each is stored as assigned through a public read/write property, so
' XmlSerializer can round-trip it.
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Schubkurbel
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.Schubkurbel

    <XmlType("Schubkurbel.Last")>
    Public Class Last
        Inherits LastObjekt

        ''' <summary>
        ''' Neither value is checked for sign, zero or range in this class.
        ''' </summary>
        Private _MasseLast As TechnischerWert
        Private _Schubkraft As TechnischerWert

        ''' <summary>
        ''' This class keeps a single GesamtSystem, unlike Schubkurbel.Applikation, which keeps two.
        ''' </summary>
        Private _MassentraegheitGesamtsystem As GesamtSystem

        ''' <summary>
        ''' This value is fixed to LastTyp.Last. Being get-only, it is not part of the XML.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property MasseLast As TechnischerWert
            Get
                Return _MasseLast
            End Get
            Set(Value As TechnischerWert)
                _MasseLast = Value
            End Set
        End Property

        Public Property Schubkraft As TechnischerWert
            Get
                Return _Schubkraft
            End Get
            Set(Value As TechnischerWert)
                _Schubkraft = Value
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
        ''' Points to V4_3 Schubkurbel.Last as the predecessor of this class. The full path is
        ''' needed because the V4_4 class has the same name.
        ''' </summary>
        Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Schubkurbel.Last)
        End Function

    End Class

End Namespace
