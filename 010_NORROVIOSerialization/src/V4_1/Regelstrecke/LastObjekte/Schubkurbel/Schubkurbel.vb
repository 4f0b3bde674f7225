Imports NORROVIO.DriveControl
Imports NORROVIO.Serialization.V4_1.Regelstrecke.Last.Schubkurbel
Imports NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte
Imports System.Xml.Serialization

Namespace V4_1.Regelstrecke.LastObjekte.Schubkurbel

#Region "Last"
''' <summary>
''' The XmlType name separates this class from the other Applikation classes in the XML. The string
''' must stay as it is for saved files to load.
''' </summary>
<XmlType("Schubkurbel.Applikation")> _
Public Class Applikation
    Inherits LastObjekt
    ''' <summary>
    ''' This parameterless constructor is required by the XML serializer.
    ''' </summary>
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
            ' All drive kinds return Applikationsdaten here. The drive kind is known only from the
            ' class and its XmlType, not from this value.
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property

    Private _AxialerLastangriffspunkt As TechnischerWert
    ''' <summary>
    ''' Axialer Lastangriffspunkt der Kurbel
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

    Private _LängeKurbel As TechnischerWert
    ''' <summary>
    ''' Länge der Kurbel
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LängeKurbel() As TechnischerWert
        Get
            Return _LängeKurbel
        End Get
        Set(ByVal value As TechnischerWert)
            _LängeKurbel = value
        End Set
    End Property

    Private _MasseKurbel As TechnischerWert
    ''' <summary>
    ''' Masse der Kurbel
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MasseKurbel() As TechnischerWert
        Get
            Return _MasseKurbel
        End Get
        Set(ByVal value As TechnischerWert)
            _MasseKurbel = value
        End Set
    End Property

    Private _MassenträgheitKurbel As TechnischerWert
    ''' <summary>
    ''' Massenträgheit der Kurbel
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MassenträgheitKurbel() As TechnischerWert
        Get
            Return _MassenträgheitKurbel
        End Get
        Set(ByVal value As TechnischerWert)
            _MassenträgheitKurbel = value
        End Set
    End Property

    ''' <summary>
    ''' This property uses TechnischerWertMitCheckstate instead of TechnischerWert, and its XML
    ''' content follows that type. Changing the property type changes what is written and what can
    ''' be read back.
    ''' </summary>
    Private _SchwerpunktKurbel As TechnischerWertMitCheckstate
    ''' <summary>
    ''' Schwerpunkt der Lasttraegers
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SchwerpunktKurbel() As TechnischerWertMitCheckstate
        Get
            Return _SchwerpunktKurbel
        End Get
        Set(ByVal value As TechnischerWertMitCheckstate)
            _SchwerpunktKurbel = value
        End Set
    End Property


    Private _LängeSchubstange As TechnischerWert
    ''' <summary>
    ''' Länge der Schubstange
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LängeSchubstange() As TechnischerWert
        Get
            Return _LängeSchubstange
        End Get
        Set(ByVal value As TechnischerWert)
            _LängeSchubstange = value
        End Set
    End Property

    Private _MasseSchubstange As TechnischerWert
    ''' <summary>
    ''' Masse der Schubstange
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MasseSchubstange() As TechnischerWert
        Get
            Return _MasseSchubstange
        End Get
        Set(ByVal value As TechnischerWert)
            _MasseSchubstange = value
        End Set
    End Property

    Private _MassenträgheitSchubstange As TechnischerWert
    ''' <summary>
    ''' Massenträgheit der Schubstange
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MassenträgheitSchubstange() As TechnischerWert
        Get
            Return _MassenträgheitSchubstange
        End Get
        Set(ByVal value As TechnischerWert)
            _MassenträgheitSchubstange = value
        End Set
    End Property

    ''' <summary>
    ''' This is the same type choice as SchwerpunktKurbel. Keep both in step if either is changed.
    ''' </summary>
    Private _SchwerpunktSchubstange As TechnischerWertMitCheckstate
    ''' <summary>
    ''' Schwerpunkt Schubstange
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SchwerpunktSchubstange() As TechnischerWertMitCheckstate
        Get
            Return _SchwerpunktSchubstange
        End Get
        Set(ByVal value As TechnischerWertMitCheckstate)
            _SchwerpunktSchubstange = value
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


    Private _Offset As TechnischerWert
    ''' <summary>
    ''' Offset
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Offset() As TechnischerWert
        Get
            Return _Offset
        End Get
        Set(ByVal value As TechnischerWert)
            _Offset = value
        End Set
    End Property

    Private _Wirkungsgrad As TechnischerWert
    ''' <summary>
    ''' Wirkungsgrad des Getriebes
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Wirkungsgrad() As TechnischerWert
        Get
            Return _Wirkungsgrad
        End Get
        Set(ByVal value As TechnischerWert)
            _Wirkungsgrad = value
        End Set
    End Property


    Private _Reibung As TechnischerWert
    ''' <summary>
    ''' Angabe des Reibungskoeffizient
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Reibung() As TechnischerWert
        Get
            Return _Reibung
        End Get
        Set(ByVal value As TechnischerWert)
            _Reibung = value
        End Set
    End Property


End Class
#End Region

#Region "Bewegungsprofil"
''' <summary>
''' No constructor is declared, so the implicit public parameterless one serves the XML serializer.
''' In Visual Basic, declaring any constructor with parameters removes it unless a parameterless one
''' is added as well.
''' </summary>
<XmlType("Schubkurbel.Bewegungsprofil")> _
Public Class Bewegungsprofil
    Inherits LastObjekt

    ''' <summary>
    ''' Read-only Eigenschaft, die anzeigt um welches LastTyp es sich handelt. Soll bei Deserialisierung automaitsch gesetzt werden.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private _LastTyp As LastTyp = Serialization.LastTyp.Bewegungsprofil
    ''' <summary>
    ''' Unlike the other classes, the value comes from a private field set by its initializer. The
    ''' field has no setter and is not serialized, so the property always returns Bewegungsprofil.
    ''' </summary>
    Public Overrides ReadOnly Property LastTyp() As Serialization.LastTyp
        Get
            Return _LastTyp
        End Get
    End Property

#Region "Eigenschaften"
    ''' <summary>
    ''' Enum values are written as member names. A file holding a member name that no longer exists
    ''' fails to load. A missing element leaves the member with value 0.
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


    ''' <summary>
    ''' The same enum rules as Bewegung apply: member names go into the XML, and a missing element
    ''' gives the value 0.
    ''' </summary>
    Private _Position As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.SchubkurbelPosition
    ''' <summary>
    ''' Festlegung der Position OBEN: Oberer Umkehrpunkt bzw. UNTEN: unterer Umkehrpunkt
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Position() As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.SchubkurbelPosition
        Get
            Return _Position
        End Get
        Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.SchubkurbelPosition)
            _Position = value
        End Set
    End Property


    ''' <summary>
    ''' The range required by the summary is not checked by this setter. The angle is stored exactly
    ''' as given.
    ''' </summary>
    Private _StartwinkelKurbel As TechnischerWert
    ''' <summary>
    ''' Angabe des Startwinkels, bei dem die Last starten soll (Winkel bei dem sich die Kurbel in der STartposizion befindet).  
    ''' Wichtig: Der Winkel muss vom Anwender innerhalb des möglichen Arbeitsbereichs gewählt werden
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StartwinkelKurbel() As TechnischerWert
        Get
            Return _StartwinkelKurbel
        End Get
        Set(ByVal value As TechnischerWert)
            _StartwinkelKurbel = value
        End Set
    End Property


    Private _StartpositionLast As TechnischerWert
    ''' <summary>
    ''' Startposition des Lastschwerpunkts
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StartpositionLast() As TechnischerWert
        Get
            Return _StartpositionLast
        End Get
        Set(ByVal value As TechnischerWert)
            _StartpositionLast = value
        End Set
    End Property


    ''' <summary>
    ''' No order between MinimalePosition, StartpositionLast and MaximalePosition is enforced here.
    ''' The values are saved and loaded as they are.
    ''' </summary>
    Private _MinimalePosition As TechnischerWert
    ''' <summary>
    ''' Minimale Position des Lastschwerpunkts
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MinimalePosition() As TechnischerWert
        Get
            Return _MinimalePosition
        End Get
        Set(ByVal value As TechnischerWert)
            _MinimalePosition = value
        End Set
    End Property


    Private _MaximalePosition As TechnischerWert
    ''' <summary>
    ''' Maximale Position des Lastschwerpunkts
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MaximalePosition() As TechnischerWert
        Get
            Return _MaximalePosition
        End Get
        Set(ByVal value As TechnischerWert)
            _MaximalePosition = value
        End Set
    End Property


#End Region

End Class
#End Region

#Region "Last"
''' <summary>
''' The XmlType name must stay unique among all Last classes and unchanged for saved files to load.
''' </summary>
<XmlType("Schubkurbel.Last")> _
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

    Private _MasseLast As TechnischerWert
    ''' <summary>
    ''' Masse der Last, die auf der Zugeinheit gezogen wird 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MasseLast() As TechnischerWert
        Get
            Return _MasseLast
        End Get
        Set(ByVal value As TechnischerWert)
            _MasseLast = value
        End Set
    End Property


    ''' <summary>
    ''' This is named differently from ZusätzlicheProzesskraft in the rack-and-pinion and spindle
    ''' Last classes. The XML element carries this name, so generic handling by property name does
    ''' not match it.
    ''' </summary>
    Private _Schubkraft As TechnischerWert
    ''' <summary>
    ''' Prozesskraft, die zusätzlich zum Beschleunigen auf die Kurbel ausgeübt wird
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Schubkraft() As TechnischerWert
        Get
            Return _Schubkraft
        End Get
        Set(ByVal value As TechnischerWert)
            _Schubkraft = value
        End Set
    End Property

End Class
#End Region

#Region "Lastausgleich"
''' <summary>
''' The LastTyp is the same as in RitzelZahnstange.Lastausgleich, but the properties differ
''' completely. Only the XmlType decides which set is read.
''' </summary>
<XmlType("Schubkurbel.Lastausgleich")> _
Public Class Lastausgleich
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
            Return Serialization.LastTyp.Lastausgleich
        End Get
    End Property

    Private _AusgleichsmasseKurbel As TechnischerWert
    ''' <summary>
    ''' Ausgleichsmasse, die an dem Kurbelende befestigt wurde, welches der Last gegenüberliegt
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AusgleichsmasseKurbel() As TechnischerWert
        Get
            Return _AusgleichsmasseKurbel
        End Get
        Set(ByVal value As TechnischerWert)
            _AusgleichsmasseKurbel = value
        End Set
    End Property

    Private _MassenträgheitAusgleichsmasse As TechnischerWert
    ''' <summary>
    ''' Massenträgheitsmoment der Ausgleichsmasse
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MassenträgheitAusgleichsmasse() As TechnischerWert
        Get
            Return _MassenträgheitAusgleichsmasse
        End Get
        Set(ByVal value As TechnischerWert)
            _MassenträgheitAusgleichsmasse = value
        End Set
    End Property

    ''' <summary>
    ''' Distance and angle of the compensation mass are stored as given. Nothing here relates them
    ''' to LängeKurbel.
    ''' </summary>
    Private _AbstandAusgleichsmasseKurbeldrehpunkt As TechnischerWert
    ''' <summary>
    ''' Abstand zwischen Ausgleichsmasse und Kurbeldrehpunkt
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AbstandAusgleichsmasseKurbeldrehpunkt() As TechnischerWert
        Get
            Return _AbstandAusgleichsmasseKurbeldrehpunkt
        End Get
        Set(ByVal value As TechnischerWert)
            _AbstandAusgleichsmasseKurbeldrehpunkt = value
        End Set
    End Property

    Private _WinkelAusgleichsmasseKurbel As TechnischerWert
    ''' <summary>
    ''' Winkel zwischen Kurbel und Ausgleichsmasse
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property WinkelAusgleichsmasseKurbel() As TechnischerWert
        Get
            Return _WinkelAusgleichsmasseKurbel
        End Get
        Set(ByVal value As TechnischerWert)
            _WinkelAusgleichsmasseKurbel = value
        End Set
    End Property


End Class
#End Region

End Namespace
