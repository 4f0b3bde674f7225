' Defines the V4_2 XML records for a slider-crank load in four parts: geometry and masses of crank
' and connecting rod, the motion profile, the moved load and a counterweight on the crank. Each
' derives from LastObjekt, reports a fixed LastTyp and returns the V4_1 class of the same name
' from GetPreviousEntityType. Settings such as motion type and crank position use types from the
' NORROVIO.DriveControl load settings, while measured quantities are TechnischerWert objects.
' Nothing here computes; the classes only hold what is serialized.
Imports NORROVIO.DriveControl


Namespace V4_2.Regelstrecke.LastObjekte.Schubkurbel

#Region "09 Schubkurbel"


    ''' <summary>
    ''' As in the other load files, the Schubkurbel prefix keeps these XML type names distinct from
    ''' the Applikation, Last and Lastausgleich classes of other loads.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Schubkurbel.Applikation")> _
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property LängeKurbel As TechnischerWert
        Public Property MasseKurbel As TechnischerWert
        Public Property MassenträgheitKurbel As TechnischerWert
        ''' <summary>
        ''' The centre-of-gravity values for crank and rod are the only ones typed
        ''' TechnischerWertMitCheckstate; switching them to TechnischerWert changes their XML shape
        ''' and how stored files are read.
        ''' </summary>
        Public Property SchwerpunktKurbel As TechnischerWertMitCheckstate
        Public Property LängeSchubstange As TechnischerWert
        Public Property MasseSchubstange As TechnischerWert
        Public Property MassenträgheitSchubstange As TechnischerWert
        Public Property SchwerpunktSchubstange As TechnischerWertMitCheckstate
        Public Property Neigung As TechnischerWert
        Public Property Offset As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Reibung As TechnischerWert

        ''' <summary>
        ''' Two GesamtSystem results are kept here, under the suffixes MKJK and MSJS, while the
        ''' other Schubkurbel classes keep one each.
        ''' </summary>
        Public Property MassentraegheitGesamtsystemMKJK As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemMSJS As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Schubkurbel.Applikation)
        End Function
    End Class

    <System.Xml.Serialization.XmlType("Schubkurbel.Bewegungsprofil")> _
    Public Class Bewegungsprofil
        Inherits LastObjekt

        ''' <summary>
        ''' Unlike the other classes, the value comes from the private field _LastTyp, which starts
        ''' as Bewegungsprofil and is not reassigned anywhere in this class, so the property returns
        ''' Bewegungsprofil.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return _LastTyp
            End Get
        End Property
        ''' <summary>
        ''' XmlSerializer ignores private fields and read-only properties, so this initializer sets
        ''' what each instance reports, including instances the serializer creates while reading
        ''' XML.
        ''' </summary>
        Private _LastTyp As LastTyp = NORROVIO.Serialization.LastTyp.Bewegungsprofil

        Public Property Bewegung As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
        Public Property Position As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.SchubkurbelPosition
        Public Property StartwinkelKurbel As TechnischerWert
        Public Property StartpositionLast As TechnischerWert
        ''' <summary>
        ''' MinimalePosition and MaximalePosition are stored as given; nothing in this class checks
        ''' their order or whether StartpositionLast lies between them.
        ''' </summary>
        Public Property MinimalePosition As TechnischerWert
        Public Property MaximalePosition As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Schubkurbel.Bewegungsprofil)
        End Function
    End Class

    <System.Xml.Serialization.XmlType("Schubkurbel.Last")> _
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Last
            End Get
        End Property

        ''' <summary>
        ''' Mass and push force of the driven load, plus the total-inertia result of this part.
        ''' </summary>
        Public Property MasseLast As TechnischerWert
        Public Property Schubkraft As TechnischerWert
        Public Property MassentraegheitGesamtsystem As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Schubkurbel.Last)
        End Function
    End Class

    <System.Xml.Serialization.XmlType("Schubkurbel.Lastausgleich")> _
    Public Class Lastausgleich
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Lastausgleich
            End Get
        End Property

        ''' <summary>
        ''' The counterweight is described by its mass, inertia, distance from the crank pivot and
        ''' angle on the crank, and it carries its own total-inertia result.
        ''' </summary>
        Public Property AusgleichsmasseKurbel As TechnischerWert
        Public Property MassenträgheitAusgleichsmasse As TechnischerWert
        Public Property AbstandAusgleichsmasseKurbeldrehpunkt As TechnischerWert
        Public Property WinkelAusgleichsmasseKurbel As TechnischerWert
        Public Property MassentraegheitGesamtsystem As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Returns the V4_1 Lastausgleich of the slider-crank namespace, not the rack-and-pinion
        ''' class of the same name.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Schubkurbel.Lastausgleich)
        End Function
    End Class

#End Region

End Namespace
