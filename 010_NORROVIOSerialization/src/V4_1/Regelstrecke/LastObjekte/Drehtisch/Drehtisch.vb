' Defines the two serializable load objects for a Drehtisch, both LastObjekt subclasses that
' report a fixed LastTyp: Applikation returns Applikationsdaten and Last returns Last. The XmlType
' names are prefixed with Drehtisch so XmlSerializer can tell them apart from the same-named
' classes of other load kinds.
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_1.Regelstrecke.LastObjekte.Drehtisch
    <Xml.Serialization.XmlType("Drehtisch.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Property AxialerLastangriffspunkt As TechnischerWert
        Property Neigung As TechnischerWert
        Property Startwinkel As TechnischerWert
        Property Wirkungsgrad As TechnischerWert

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create the object when
        ''' reading.
        ''' </summary>
        Sub New()
        End Sub

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

    End Class

    <Xml.Serialization.XmlType("Drehtisch.Last")>
    Public Class Last
        Inherits LastObjekt

        Property Prozessmoment As TechnischerWert
        Property MassenträgheitGesamtsystem As TechnischerWert
        Property ExzentrischeMasse As TechnischerWert
        Property Ersatzradius As TechnischerWert

        Sub New()
        End Sub

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property
    End Class

End Namespace
