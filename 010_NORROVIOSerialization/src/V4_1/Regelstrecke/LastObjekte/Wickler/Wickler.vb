Imports NORROVIO.DriveControl
Imports NORROVIO.Serialization.V4_1.Regelstrecke.Last.Wickler
Imports NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte
Imports System.Xml.Serialization

Namespace V4_1.Regelstrecke.LastObjekte.Wickler

#Region "Last"
''' <summary>
''' The XmlType name must stay unchanged for saved files to load. Among these drive kinds, only the
''' winder has this class.
''' </summary>
<XmlType("Wickler.Antriebswalze")> _
Public Class Antriebswalze
    Inherits LastObjekt
    Public Sub New()
         
    End Sub

    ''' <summary>
    ''' Read-only Eigenschaft, die anzeigt um welches LastTyp es sich handelt. Soll bei Deserialisierung automaitsch gesetzt werden.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property LastTyp() As Serialization.LastTyp
        Get
            ' This is the only class here that returns Antriebswalze. Being read-only, the value
            ' is not written to the XML.
            Return Serialization.LastTyp.Antriebswalze
        End Get
    End Property

    ''' <summary>
    ''' Durchmesser, Masse and Massenträgheit are stored independently. No consistency between them
    ''' is checked here.
    ''' </summary>
    Private _Durchmesser As TechnischerWert
    ''' <summary>
    ''' Durchmesser der Antriebswelle
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Durchmesser() As TechnischerWert
        Get
            Return _Durchmesser
        End Get
        Set(ByVal value As TechnischerWert)
            _Durchmesser = value
        End Set
    End Property


    Private _Massenträgheit As TechnischerWert
    ''' <summary>
    ''' Massenträgheit des rotatorischen Systems
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Massenträgheit() As TechnischerWert
        Get
            Return _Massenträgheit
        End Get
        Set(ByVal value As TechnischerWert)
            _Massenträgheit = value
        End Set
    End Property

    Private _Masse As TechnischerWert
    ''' <summary>
    ''' Masse der Antriebswelle
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Masse() As TechnischerWert
        Get
            Return _Masse
        End Get
        Set(ByVal value As TechnischerWert)
            _Masse = value
        End Set
    End Property

End Class
#End Region

#Region "Applikation"
''' <summary>
''' The XmlType name separates this class from the other Applikation classes and must stay unchanged
''' for saved files.
''' </summary>
<XmlType("Wickler.Applikation")> _
Public Class Applikation
    Inherits LastObjekt
    Public Sub New()
         
    End Sub

    ''' <summary>
    ''' Read-only Eigenschaft, die anzeigt um welches LastTyp es sich handelt. Soll bei Deserialisierung automaitsch gesetzt werden.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property LastTyp() As Serialization.LastTyp
        Get
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property
#Region "Eigenschaften"

    ''' <summary>
    ''' The restriction named in the summary is not checked against Bewegung by either setter. Any
    ''' combination is stored and loaded as given.
    ''' </summary>
    Private _Wickelart As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt
    ''' <summary>
    ''' Art des Wicklers (Wickler oder Reihenaufwickler (nicht möglich bei Reversierbetrieb))
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Wickelart() As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt
        Get
            Return _Wickelart
        End Get
        Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt)
            _Wickelart = value
        End Set
    End Property

    
    ''' <summary>
    ''' The enum is written as a member name. A missing element leaves the member with value 0, and
    ''' an unknown name makes loading fail.
    ''' </summary>
    Private _Wickelrichtung As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung
    ''' <summary>
    ''' Welche Richtung soll sich ergeben? 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Wickelrichtung() As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung
        Get
            Return _Wickelrichtung
        End Get
        Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung)
            _Wickelrichtung = value
        End Set
    End Property

    ''' <summary>
    ''' This property uses the same BewegungsTyp enum as Schubkurbel.Bewegungsprofil. Renaming a
    ''' member affects files of both drive kinds.
    ''' </summary>
    Private _Bewegung As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
    ''' <summary>
    ''' Art der Bewegung: Positionieren, Reversieren oder Oszillation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bewegung() As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
        Get
            Return _Bewegung
        End Get
        Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp)
            _Bewegung = value
        End Set
    End Property


    Private _AxialerLastangriffspunkt As TechnischerWert
    ''' <summary>
    ''' Axialer Lastangriffspunkt der Wickelwelle
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AxialerLastangriffspunkt() As TechnischerWert
        Get
            Return _AxialerLastangriffspunkt
        End Get
        Set(ByVal value As TechnischerWert)
            _AxialerLastangriffspunkt = value
        End Set
    End Property

    ''' <summary>
    ''' Kerndurchmesser and Startdurchmesser are not compared here. Each is stored exactly as set.
    ''' </summary>
    Private _Kerndurchmesser As TechnischerWert
    ''' <summary>
    ''' Kerndurchmesser
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Kerndurchmesser() As TechnischerWert
        Get
            Return _Kerndurchmesser
        End Get
        Set(ByVal value As TechnischerWert)
            _Kerndurchmesser = value
        End Set
    End Property


    Private _Startdurchmesser As TechnischerWert
    ''' <summary>
    ''' Startdurchmesser
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Startdurchmesser() As TechnischerWert
        Get
            Return _Startdurchmesser
        End Get
        Set(ByVal value As TechnischerWert)
            _Startdurchmesser = value
        End Set
    End Property


    ''' <summary>
    ''' Mass and inertia of the core are separate values. One is not derived from the other.
    ''' </summary>
    Private _MassenträgheitWickelkern As TechnischerWert
    ''' <summary>
    ''' Massenträgheit des Kerns
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MassenträgheitWickelkern() As TechnischerWert
        Get
            Return _MassenträgheitWickelkern
        End Get
        Set(ByVal value As TechnischerWert)
            _MassenträgheitWickelkern = value
        End Set
    End Property

    Private _MasseWickelkern As TechnischerWert
    ''' <summary>
    ''' Masse der Wickelkerns
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MasseWickelkern() As TechnischerWert
        Get
            Return _MasseWickelkern
        End Get
        Set(ByVal value As TechnischerWert)
            _MasseWickelkern = value
        End Set
    End Property


    Private _Neigung As TechnischerWert
    ''' <summary>
    ''' Neigung
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Neigung() As TechnischerWert
        Get
            Return _Neigung
        End Get
        Set(ByVal value As TechnischerWert)
            _Neigung = value
        End Set
    End Property

    ''' <summary>
    ''' Angabe des Wirkungsgrad
    ''' </summary>
    ''' <remarks></remarks>
    Private _Wirkungsgrad As TechnischerWert
    ''' <summary>
    ''' Angabe des Wirkungsgrad
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Wirkungsgrad() As TechnischerWert
        Get
            Return _Wirkungsgrad
        End Get
        Set(ByVal value As TechnischerWert)
            _Wirkungsgrad = value
        End Set
    End Property


#End Region

End Class
#End Region

#Region "EnddurchmesserRolle"
''' <summary>
''' The XmlType name must stay unchanged for saved files to load. The class returns its own LastTyp,
''' EnddurchmesserRolle.
''' </summary>
<XmlType("Wickler.EnddurchmesserRolle")> _
Public Class EnddurchmesserRolle
    Inherits LastObjekt
    Public Sub New()
         
    End Sub

    ''' <summary>
    ''' Read-only Eigenschaft, die anzeigt um welches LastTyp es sich handelt. Soll bei Deserialisierung automaitsch gesetzt werden.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property LastTyp() As Serialization.LastTyp
        Get
            Return Serialization.LastTyp.EnddurchmesserRolle
        End Get
    End Property

#Region "Eigenschaften"
    ''' <summary>
    ''' This property uses TechnischerWertMitCheckstate, so its XML content follows that type rather
    ''' than TechnischerWert.
    ''' </summary>
    Private _VorgabeEnddurchmesser As TechnischerWertMitCheckstate
    ''' <summary>
    ''' Gewünschter Enddurchmesser 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property VorgabeEnddurchmesser() As TechnischerWertMitCheckstate
        Get
            Return _VorgabeEnddurchmesser
        End Get
        Set(ByVal value As TechnischerWertMitCheckstate)
            _VorgabeEnddurchmesser = value
        End Set
    End Property


    ''' <summary>
    ''' The cycle count is a TechnischerWert, not an integer. No whole-number or positive check
    ''' happens here.
    ''' </summary>
    Private _AnzahlNotwendigerZyklen As TechnischerWert
    ''' <summary>
    ''' Praktisch ermittelte Anzahl von notwendigen Bewegungszyklen zum Erreichen des Enddurchmesser
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AnzahlNotwendigerZyklen() As TechnischerWert
        Get
            Return _AnzahlNotwendigerZyklen
        End Get
        Set(ByVal value As TechnischerWert)
            _AnzahlNotwendigerZyklen = value
        End Set
    End Property

    ''' <summary>
    ''' DurchmesserNachNZyklen and DurchmesserNachN1Zyklen are separate elements. Both are stored
    ''' whatever DurchmesserAuswahl selects.
    ''' </summary>
    Private _DurchmesserNachNZyklen As TechnischerWert
    ''' <summary>
    ''' Durchmesser der Walze nach letztem Bewegungszyklus (pauschale Formulierung)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DurchmesserNachNZyklen() As TechnischerWert
        Get
            Return _DurchmesserNachNZyklen
        End Get
        Set(ByVal value As TechnischerWert)
            _DurchmesserNachNZyklen = value
        End Set
    End Property

    Private _DurchmesserNachN1Zyklen As TechnischerWert
    ''' <summary>
    ''' Durchmesser der Walze nach letztem Bewegungszyklus (pauschale Formulierung)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DurchmesserNachN1Zyklen() As TechnischerWert
        Get
            Return _DurchmesserNachN1Zyklen
        End Get
        Set(ByVal value As TechnischerWert)
            _DurchmesserNachN1Zyklen = value
        End Set
    End Property

    ''' <summary>
    ''' The choice only marks which end-diameter value applies. The other values stay in the object
    ''' and in the XML.
    ''' </summary>
    Private _DurchmesserAuswahl As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl
    ''' <summary>
    ''' Auswahl wie der eigentliche angestrebte Enddurchmesser dargestellt werden soll.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DurchmesserAuswahl() As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl
        Get
            Return _DurchmesserAuswahl
        End Get
        Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl)
            _DurchmesserAuswahl = value
        End Set
    End Property
#End Region

End Class
#End Region

#Region "Last"
''' <summary>
''' The XmlType name must stay unique among all Last classes and unchanged for saved files to load.
''' </summary>
<XmlType("Wickler.Last")> _
Public Class Last
    Inherits LastObjekt
    Public Sub New()
         
    End Sub

    ''' <summary>
    ''' Read-only Eigenschaft, die anzeigt um welches LastTyp es sich handelt. Soll bei Deserialisierung automaitsch gesetzt werden.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property LastTyp() As Serialization.LastTyp
        Get
            Return Serialization.LastTyp.Last
        End Get
    End Property

#Region "Eigenschaften"
    Private _Zugkraft As TechnischerWert
    ''' <summary>
    ''' Die konstante Gewichtskraft, die den Transportrollen gegenübersteht 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Zugkraft() As TechnischerWert
        Get
            Return _Zugkraft
        End Get
        Set(ByVal value As TechnischerWert)
            _Zugkraft = value
        End Set
    End Property


    ''' <summary>
    ''' Zugkraft and its reduction are stored separately. No resulting force is computed or kept
    ''' here.
    ''' </summary>
    Private _ZugkraftreduzierungTransportrollen As TechnischerWert
    ''' <summary>
    ''' Zugkraftreduzierung durch Transportrollen
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ZugkraftreduzierungTransportrollen() As TechnischerWert
        Get
            Return _ZugkraftreduzierungTransportrollen
        End Get
        Set(ByVal value As TechnischerWert)
            _ZugkraftreduzierungTransportrollen = value
        End Set
    End Property
#End Region

End Class
#End Region

End Namespace
