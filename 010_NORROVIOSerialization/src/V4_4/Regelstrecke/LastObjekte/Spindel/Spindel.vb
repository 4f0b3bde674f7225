' Defines the version 4.4 XML shapes of a spindle's application data and its load, each a
' LastObjekt under a fixed XML type name. Each class reports its LastTyp through an overridden
' property and returns its 4.3 counterpart from GetPreviousEntityType, so older data can be read
' with that type during an upgrade. Values are held as TechnischerWert, and inertia results as
' MassentraegheitsRechner.GesamtSystem.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last

Namespace V4_4.Regelstrecke.LastObjekte.Spindel

    ''' <summary>
    ''' The "Spindel." prefix keeps this type name distinct from the other Applikation classes in
    ''' serialized data.
    ''' </summary>
    <Xml.Serialization.XmlType("Spindel.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property Gewindesteigung As TechnischerWert
        Public Property Durchmesser As TechnischerWert
        Public Property Massenträgheit As TechnischerWert
        Public Property ReibkoeffizientSpindelUmlaufmutter As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property MasseTisch As TechnischerWert
        Public Property Ausgleichsmasse As TechnischerWert
        Public Property Reibmoment As TechnischerWert
        Public Property Reibkoeffizient As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert

        Public Property MassentraegheitGesamtsystemJS As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemMT As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemMC As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Only the base step runs, and no spindle-specific property is copied here.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)
        End Sub

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Spindel.Applikation)
        End Function

    End Class

    <Xml.Serialization.XmlType("Spindel.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property MasseLast As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Last has no FillFromPreviousVersion override, so its upgrade uses only the inherited
        ''' behaviour.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Spindel.Last)
        End Function

    End Class

End Namespace
