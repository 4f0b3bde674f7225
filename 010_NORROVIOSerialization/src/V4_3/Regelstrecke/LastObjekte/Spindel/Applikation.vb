' Holds the version 4.3 application data of a Spindel load as an XML-serializable object. It has
' thirteen public properties: ten TechnischerWert values and three
' MassentraegheitsRechner.GesamtSystem values, each backed by a private field with no logic in the
' accessors. LastTyp tells callers which load category the object belongs to.
' GetPreviousEntityType and FillFromPreviousVersion connect the class to its V4_2 counterpart of
' the same name. No property reads or depends on another, so values can be set in any order.
Namespace V4_3.Regelstrecke.LastObjekte.Spindel
    ''' <summary>
    ''' The qualified XML name keeps this class apart from Wickler.Applikation, because
    ''' XmlSerializer refuses two types with the same XML name in one namespace. Changing the string
    ''' changes the type name written to files and the name expected when they are read.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Spindel.Applikation")> _
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' The value is fixed per class, not per instance, and as a read-only property it is
        ''' skipped by XmlSerializer. It is the same value Wickler.Applikation returns, so LastTyp
        ''' alone cannot tell the two apart.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp() As NORROVIO.Serialization.LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' Each TechnischerWert property in this class is a plain field wrapper that starts as
        ''' Nothing. XmlSerializer omits a Nothing reference, so an unset value is absent from the
        ''' XML rather than written as zero.
        ''' </summary>
        Private _Gewindesteigung As TechnischerWert
        Public Property Gewindesteigung() As TechnischerWert
            Get
                Return Me._Gewindesteigung
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Gewindesteigung = Value
            End Set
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
        ''' This is kept separate from Reibkoeffizient further down. Nothing in this class derives
        ''' one from the other, so whoever fills the object must keep them consistent.
        ''' </summary>
        Private _ReibkoeffizientSpindelUmlaufmutter As TechnischerWert
        Public Property ReibkoeffizientSpindelUmlaufmutter() As TechnischerWert
            Get
                Return Me._ReibkoeffizientSpindelUmlaufmutter
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._ReibkoeffizientSpindelUmlaufmutter = Value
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

        Private _MasseTisch As TechnischerWert
        Public Property MasseTisch() As TechnischerWert
            Get
                Return Me._MasseTisch
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._MasseTisch = Value
            End Set
        End Property

        Private _Ausgleichsmasse As TechnischerWert
        Public Property Ausgleichsmasse() As TechnischerWert
            Get
                Return Me._Ausgleichsmasse
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Ausgleichsmasse = Value
            End Set
        End Property

        Private _Reibmoment As TechnischerWert
        Public Property Reibmoment() As TechnischerWert
            Get
                Return Me._Reibmoment
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Reibmoment = Value
            End Set
        End Property
        Private _Reibkoeffizient As TechnischerWert
        Public Property Reibkoeffizient() As TechnischerWert
            Get
                Return Me._Reibkoeffizient
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._Reibkoeffizient = Value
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
        ''' The three GesamtSystem slots differ only by suffix, and each is serialized under its own
        ''' property name. If one is renamed, XmlSerializer ignores the old element in existing
        ''' files, and that slot loads as Nothing.
        ''' </summary>
        Private _MassentraegheitGesamtsystemJS As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJS() As MassentraegheitsRechner.GesamtSystem
            Get
                Return Me._MassentraegheitGesamtsystemJS
            End Get
            Set(ByVal Value As MassentraegheitsRechner.GesamtSystem)
                Me._MassentraegheitGesamtsystemJS = Value
            End Set
        End Property

        Private _MassentraegheitGesamtsystemMT As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemMT() As MassentraegheitsRechner.GesamtSystem
            Get
                Return Me._MassentraegheitGesamtsystemMT
            End Get
            Set(ByVal Value As MassentraegheitsRechner.GesamtSystem)
                Me._MassentraegheitGesamtsystemMT = Value
            End Set
        End Property

        Private _MassentraegheitGesamtsystemMC As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemMC() As MassentraegheitsRechner.GesamtSystem
            Get
                Return Me._MassentraegheitGesamtsystemMC
            End Get
            Set(ByVal Value As MassentraegheitsRechner.GesamtSystem)
                Me._MassentraegheitGesamtsystemMC = Value
            End Set
        End Property

        ''' <summary>
        ''' This adds no copying of its own, so the Spindel-specific properties receive only what
        ''' the base implementation sets from previousVersion.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(ByVal previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)
        End Sub

        ''' <summary>
        ''' Returns the V4_2 class with the same namespace path and name, which marks it as the
        ''' predecessor type for this 4.3 class.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.Spindel.Applikation)
        End Function
    End Class
End Namespace
