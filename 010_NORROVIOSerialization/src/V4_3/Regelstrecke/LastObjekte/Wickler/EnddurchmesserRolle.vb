' Describes how a Wickler determines its EnddurchmesserRolle, as a 4.3 serializable object. The
' Imports line lets the selection type be written as Einstellungen.WicklerEnddurchmesserAuswahl.
' One value uses TechnischerWertMitCheckstate, the others TechnischerWert, and all are plain field
' wrappers.
Imports NORROVIO.DriveControl.Regelstrecke.Last

Namespace V4_3.Regelstrecke.LastObjekte.Wickler
    <System.Xml.Serialization.XmlType("Wickler.EnddurchmesserRolle")> _
    Public Class EnddurchmesserRolle
        Inherits LastObjekt

        ''' <summary>
        ''' The category is fixed for this class and is not serialized, since the property is
        ''' read-only.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp() As NORROVIO.Serialization.LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.EnddurchmesserRolle
            End Get
        End Property

        ''' <summary>
        ''' This is the only property in the class typed TechnischerWertMitCheckstate. Changing it
        ''' to TechnischerWert would change its XML shape and how existing files read back.
        ''' </summary>
        Private _VorgabeEnddurchmesser As TechnischerWertMitCheckstate
        Public Property VorgabeEnddurchmesser() As TechnischerWertMitCheckstate
            Get
                Return Me._VorgabeEnddurchmesser
            End Get
            Set(ByVal Value As TechnischerWertMitCheckstate)
                Me._VorgabeEnddurchmesser = Value
            End Set
        End Property

        Private _AnzahlNotwendigerZyklen As TechnischerWert
        Public Property AnzahlNotwendigerZyklen() As TechnischerWert
            Get
                Return Me._AnzahlNotwendigerZyklen
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._AnzahlNotwendigerZyklen = Value
            End Set
        End Property

        ''' <summary>
        ''' The diameters after N and after N1 cycles are stored independently of
        ''' AnzahlNotwendigerZyklen. Nothing here recomputes them when the cycle count changes, so
        ''' the caller keeps the three consistent.
        ''' </summary>
        Private _DurchmesserNachNZyklen As TechnischerWert
        Public Property DurchmesserNachNZyklen() As TechnischerWert
            Get
                Return Me._DurchmesserNachNZyklen
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._DurchmesserNachNZyklen = Value
            End Set
        End Property

        Private _DurchmesserNachN1Zyklen As TechnischerWert
        Public Property DurchmesserNachN1Zyklen() As TechnischerWert
            Get
                Return Me._DurchmesserNachN1Zyklen
            End Get
            Set(ByVal Value As TechnischerWert)
                Me._DurchmesserNachN1Zyklen = Value
            End Set
        End Property

        ''' <summary>
        ''' The selection type comes from the DriveControl Einstellungen settings. How it is chosen
        ''' lies outside this class, which only stores it.
        ''' </summary>
        Private _DurchmesserAuswahl As Einstellungen.WicklerEnddurchmesserAuswahl
        Public Property DurchmesserAuswahl() As Einstellungen.WicklerEnddurchmesserAuswahl
            Get
                Return Me._DurchmesserAuswahl
            End Get
            Set(ByVal Value As Einstellungen.WicklerEnddurchmesserAuswahl)
                Me._DurchmesserAuswahl = Value
            End Set
        End Property
        ''' <summary>
        ''' Returns the V4_2 EnddurchmesserRolle type as the predecessor of this class.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.Wickler.EnddurchmesserRolle)
        End Function
    End Class
End Namespace
