' Defines the version 4.3 serializable load objects for the Riemen, RitzelZahnstange and
' Schubkurbel groups. Each is a LastObjekt subclass whose public TechnischerWert, GesamtSystem and
' Einstellungen properties form the persisted data. Every class overrides only two members.
' GetPreviousEntityType returns the V4_2 class with the same namespace path and class name, so
' each V4_3 type names exactly one predecessor. LastTyp reports the object's role as
' Applikationsdaten, Last, Lastausgleich or Bewegungsprofil. Because the class names Applikation,
' Last and Lastausgleich repeat across the namespaces, each class carries an XmlType name prefixed
' with its group.
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner

Namespace V4_3.Regelstrecke.LastObjekte.Riemen

#Region "Riemen"

    ''' <summary>
    ''' The explicit XmlType name keeps this class apart from the Applikation classes in the other
    ''' namespaces. Changing the string changes the type name written to XML and expected when
    ''' reading it back.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Riemen.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' Returns the V4_2 type object itself, not an instance. The namespace path and class name
        ''' match this class exactly, which is the pattern every class in the file follows.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Riemen.Applikation)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                ' Qualified with Serialization so the enum member is read from the type, not
                ' through this property of the same name.
                Return Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' Under XmlSerializer defaults these property names become element names. Renaming one,
        ''' including the umlaut spellings, changes the stored format.
        ''' </summary>
        Public Property Riementyp As Einstellungen.Riementyp
        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property DurchmesserScheibe1 As TechnischerWert
        Public Property DurchmesserScheibe2 As TechnischerWert
        Public Property MassenträgheitScheibe1 As TechnischerWert
        Public Property MassenträgheitScheibe2 As TechnischerWert
        Public Property Vorspannkraft As TechnischerWert
        Public Property MasseRiemen As TechnischerWert
        Public Property DurchmesserSpannrolle As TechnischerWert
        Public Property MassenträgheitSpannrolle As TechnischerWert
        Public Property Rillenwinkel As TechnischerWert
        Public Property Reibung As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert

        ''' <summary>
        ''' Three GesamtSystem results, distinguished by the suffixes J1, J2 and JS. The other
        ''' classes hold one, except Schubkurbel.Applikation with two and
        ''' Schubkurbel.Bewegungsprofil with none.
        ''' </summary>
        Public Property MassentraegheitGesamtsystemJ1 As GesamtSystem
        Public Property MassentraegheitGesamtsystemJ2 As GesamtSystem
        Public Property MassentraegheitGesamtsystemJS As GesamtSystem

    End Class

    <System.Xml.Serialization.XmlType("Riemen.Last")>
    Public Class Last
        Inherits LastObjekt

        ''' <summary>
        ''' Same pattern as the Applikation override: it yields the V4_2 Riemen.Last type.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Riemen.Last)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                ' Last is the category shared by the Last class of all three groups.
                Return Serialization.LastTyp.Last
            End Get
        End Property

        Public Property Prozessmoment As TechnischerWert
        Public Property MassenträgheitLast As TechnischerWert

        ''' <summary>
        ''' This name is spelled with ae, while MassenträgheitLast above uses the umlaut. Both
        ''' spellings are part of the element names, so keep them as they are when editing.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As GesamtSystem

    End Class

#End Region

End Namespace

Namespace V4_3.Regelstrecke.LastObjekte.RitzelZahnstange

#Region "RitzelZahnstange"

    ''' <summary>
    ''' A distinct XmlType name is needed here too, since Riemen.Applikation and
    ''' Schubkurbel.Applikation share this class name.
    ''' </summary>
    <System.Xml.Serialization.XmlType("RitzelZahnstange.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.RitzelZahnstange.Applikation)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert

        Public Property Teilkreisdurchmesser As TechnischerWert
        Public Property MassenträgheitRitzel As TechnischerWert
        Public Property SchrägungswinkelRitzel As TechnischerWert

        Public Property Neigung As TechnischerWert
        Public Property Reibung As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert

        ''' <summary>
        ''' The single GesamtSystem result for this Applikation, unlike the three held by
        ''' Riemen.Applikation.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As GesamtSystem

    End Class

    <System.Xml.Serialization.XmlType("RitzelZahnstange.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.RitzelZahnstange.Last)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Last
            End Get
        End Property

        Public Property MasseLast As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert

        Public Property MassentraegheitGesamtsystem As GesamtSystem

    End Class

    ''' <summary>
    ''' Lastausgleich exists only in this group and in Schubkurbel, and both report the
    ''' Lastausgleich category.
    ''' </summary>
    <System.Xml.Serialization.XmlType("RitzelZahnstange.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.RitzelZahnstange.Lastausgleich)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Lastausgleich
            End Get
        End Property

        Public Property Ausgleichsmasse As TechnischerWert
        Public Property Ausgleichskraft As TechnischerWert

        ''' <summary>
        ''' Same single GesamtSystem property as the Last classes.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As GesamtSystem

    End Class

#End Region

End Namespace

Namespace V4_3.Regelstrecke.LastObjekte.Schubkurbel
#Region "Schubkurbel"

    <System.Xml.Serialization.XmlType("Schubkurbel.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Schubkurbel.Applikation)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert

        Public Property LängeKurbel As TechnischerWert
        Public Property MasseKurbel As TechnischerWert
        Public Property MassenträgheitKurbel As TechnischerWert
        ''' <summary>
        ''' Only the two Schwerpunkt values in this file use TechnischerWertMitCheckstate instead of
        ''' TechnischerWert.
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
        ''' Two GesamtSystem results, distinguished by the suffixes MKJK and MSJS.
        ''' </summary>
        Public Property MassentraegheitGesamtsystemMKJK As GesamtSystem
        Public Property MassentraegheitGesamtsystemMSJS As GesamtSystem

    End Class

    <System.Xml.Serialization.XmlType("Schubkurbel.Bewegungsprofil")>
    Public Class Bewegungsprofil
        Inherits LastObjekt

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Schubkurbel.Bewegungsprofil)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                ' Unlike every other class here, the category is read from a private field rather
                ' than returned as a constant.
                Return _LastTyp
            End Get
        End Property

        ''' <summary>
        ''' The field is initialised to Bewegungsprofil, and no shown member writes it, so the
        ''' property yields this value for every instance.
        ''' </summary>
        Private _LastTyp As LastTyp = Serialization.LastTyp.Bewegungsprofil

        ''' <summary>
        ''' Bewegung and Position are Einstellungen types, like Riementyp, not TechnischerWert
        ''' values.
        ''' </summary>
        Public Property Bewegung As Einstellungen.BewegungsTyp
        Public Property Position As Einstellungen.SchubkurbelPosition

        ''' <summary>
        ''' These four start and limit values are the whole numeric payload. This is the only class
        ''' in the file without a GesamtSystem property.
        ''' </summary>
        Public Property StartwinkelKurbel As TechnischerWert
        Public Property StartpositionLast As TechnischerWert
        Public Property MinimalePosition As TechnischerWert
        Public Property MaximalePosition As TechnischerWert

    End Class

    <System.Xml.Serialization.XmlType("Schubkurbel.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Schubkurbel.Last)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Last
            End Get
        End Property

        Public Property MasseLast As TechnischerWert
        Public Property Schubkraft As TechnischerWert

        ''' <summary>
        ''' The single GesamtSystem result, matching the Last classes of the other groups.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As GesamtSystem

    End Class

    <System.Xml.Serialization.XmlType("Schubkurbel.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Schubkurbel.Lastausgleich)
        End Function

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Lastausgleich
            End Get
        End Property

        ''' <summary>
        ''' Four values describe the compensating mass on the crank. They are followed by one
        ''' GesamtSystem result, as in RitzelZahnstange.Lastausgleich.
        ''' </summary>
        Public Property AusgleichsmasseKurbel As TechnischerWert
        Public Property MassenträgheitAusgleichsmasse As TechnischerWert
        Public Property AbstandAusgleichsmasseKurbeldrehpunkt As TechnischerWert
        Public Property WinkelAusgleichsmasseKurbel As TechnischerWert

        Public Property MassentraegheitGesamtsystem As GesamtSystem

    End Class

#End Region

End Namespace
