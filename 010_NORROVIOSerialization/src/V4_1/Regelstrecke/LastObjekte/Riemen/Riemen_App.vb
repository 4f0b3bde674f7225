' Two serializable load objects for Riemen: Applikation reports LastTyp.Applikationsdaten and
' carries Riementyp with the pulley, Spannrolle and belt values, while Last reports LastTyp.Last
' and carries Prozessmoment and MassenträgheitLast.
Imports NORROVIO.Load.Zeitverlauf

Namespace V4_1.Regelstrecke.LastObjekte.Riemen

    ''' <summary>
    ''' XmlType makes this class serialize under the qualified name "Riemen.Applikation" instead of
    ''' its bare class name.
    ''' </summary>
    <Xml.Serialization.XmlType("Riemen.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' The value is fixed for the class, so LastTyp tells which of the two objects a LastObjekt
        ''' is.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property Riementyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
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

    End Class

    ''' <summary>
    ''' This class likewise serializes as "Riemen.Last" instead of its bare class name Last.
    ''' </summary>
    <Xml.Serialization.XmlType("Riemen.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property Prozessmoment As TechnischerWert
        Public Property MassenträgheitLast As TechnischerWert

    End Class

End Namespace
