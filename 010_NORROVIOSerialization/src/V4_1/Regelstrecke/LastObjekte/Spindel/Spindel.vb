Imports NORROVIO.DriveControl
Imports NORROVIO.Serialization.V4_1.Regelstrecke.Last.Spindel
Imports NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte
Imports System.Xml.Serialization


Namespace V4_1.Regelstrecke.LastObjekte.Spindel

#Region "Applikation"
''' <summary>
''' The XmlType name separates this class from the equally named classes of the other drive kinds
''' and must stay unchanged for saved files.
''' </summary>
<XmlType("Spindel.Applikation")> _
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
            ' The return value is the same as in the other Applikation classes. The drive kind
            ' follows from the class, not from LastTyp.
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property
#Region "Eigenschaften"

    Private _Gewindesteigung As TechnischerWert
    ''' <summary>
    ''' Gewindesteigung der Spindel
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Gewindesteigung() As TechnischerWert
        Get
            Return _Gewindesteigung
        End Get
        Set(ByVal value As TechnischerWert)
            _Gewindesteigung = value
        End Set
    End Property


    Private _Durchmesser As TechnischerWert
    ''' <summary>
    ''' Durchmesser des Vorschubantriebs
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
    ''' Massenträgheit des gesamten Antriebs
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

    ''' <summary>
    ''' This value is kept apart from Reibkoeffizient. Each is its own XML element, and neither is
    ''' filled from the other when missing.
    ''' </summary>
    Private _ReibkoeffizientSpindelUmlaufmutter As TechnischerWert
    ''' <summary>
    ''' Reibkoeffizient zwischen Spindel und Umlaufmutter
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ReibkoeffizientSpindelUmlaufmutter() As TechnischerWert
        Get
            Return _ReibkoeffizientSpindelUmlaufmutter
        End Get
        Set(ByVal value As TechnischerWert)
            _ReibkoeffizientSpindelUmlaufmutter = value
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


    Private _MasseTisch As TechnischerWert
    ''' <summary>
    ''' Masse des Tisches
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MasseTisch() As TechnischerWert
        Get
            Return _MasseTisch
        End Get
        Set(ByVal value As TechnischerWert)
            _MasseTisch = value
        End Set
    End Property

    ''' <summary>
    ''' For the spindle, the compensation value lives in Applikation rather than in a Lastausgleich
    ''' class. Code that looks for compensation data by LastTyp.Lastausgleich does not find it here.
    ''' </summary>
    Private _Ausgleichsmasse As TechnischerWert
    ''' <summary>
    ''' Ruhekraft in N 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Ausgleichsmasse() As TechnischerWert
        Get
            Return _Ausgleichsmasse
        End Get
        Set(ByVal value As TechnischerWert)
            _Ausgleichsmasse = value
        End Set
    End Property

    Private _Reibkoeffizient As TechnischerWert
    ''' <summary>
    ''' Reibkoeffizient
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Reibkoeffizient() As TechnischerWert
        Get
            Return _Reibkoeffizient
        End Get
        Set(ByVal value As TechnischerWert)
            _Reibkoeffizient = value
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


#End Region

End Class
#End Region

#Region "Last"
''' <summary>
''' The XmlType name must stay unique among all Last classes and unchanged for saved files to load.
''' </summary>
<XmlType("Spindel.Last")> _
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
    Private _MasseLast As TechnischerWert
    ''' <summary>
    ''' Masse der Last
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
    ''' The element name is shared with RitzelZahnstange.Last. The XmlType of the enclosing class
    ''' keeps the two apart.
    ''' </summary>
    Private _ZusätzlicheProzesskraft As TechnischerWert
    ''' <summary>
    ''' Liste der festst. Prozesskraftsprünge
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ZusätzlicheProzesskraft() As TechnischerWert
        Get
            Return _ZusätzlicheProzesskraft
        End Get
        Set(ByVal value As TechnischerWert)
            _ZusätzlicheProzesskraft = value
        End Set
    End Property
#End Region

End Class
#End Region

End Namespace
