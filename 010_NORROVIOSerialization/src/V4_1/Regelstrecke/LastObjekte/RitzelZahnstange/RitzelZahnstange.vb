Imports NORROVIO.DriveControl
Imports NORROVIO.Serialization.V4_1.Regelstrecke.Last.RitzelZahnstange
imports NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte
Imports System.Xml.Serialization

Namespace V4_1.Regelstrecke.LastObjekte.RitzelZahnstange

#Region "Last"
''' <summary>
''' The XmlType name keeps this class apart from the Applikation classes of the other drive kinds.
''' The XML serializer rejects two types with the same name and namespace. Changing the string also
''' stops files saved under the old name from loading.
''' </summary>
<XmlType("RitzelZahnstange.Applikation")> _
Public Class Applikation
    Inherits LastObjekt
    ''' <summary>
    ''' The XML serializer needs a public parameterless constructor to create the object on load.
    ''' Properties whose elements are absent stay Nothing.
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
            ' A read-only property is not written to the XML. After loading, the value comes from
            ' the class alone, so it always matches the XmlType above.
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property

    ''' <summary>
    ''' Each public read-write property is stored as an element named after the property, umlauts
    ''' included. Renaming a property means files saved under the old name load with that value as
    ''' Nothing.
    ''' </summary>
    Private _AxialerLastangriffspunkt As TechnischerWert
    ''' <summary>
    ''' Axialer Lastangriffspunkt des Ritzels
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
    ''' The setters accept any value, including Nothing, without checks. A Nothing value is left out
    ''' of the XML and reads back as Nothing.
    ''' </summary>
    Private _Teilkreisdurchmesser As TechnischerWert
    ''' <summary>
    ''' Teilkreisdurchmesser des Ritzels (Standartisiert DIN 3556)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Teilkreisdurchmesser() As TechnischerWert
        Get
            Return _Teilkreisdurchmesser
        End Get
        Set(ByVal value As TechnischerWert)
            _Teilkreisdurchmesser = value
        End Set
    End Property

    Private _MassenträgheitRitzel As TechnischerWert
    ''' <summary>
    ''' Massenträgheit des Ritzels
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MassenträgheitRitzel() As TechnischerWert
        Get
            Return _MassenträgheitRitzel
        End Get
        Set(ByVal value As TechnischerWert)
            _MassenträgheitRitzel = value
        End Set
    End Property

    Private _SchrägungswinkelRitzel As TechnischerWert
    ''' <summary>
    ''' Schrägungswinkel der Ritzel
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SchrägungswinkelRitzel() As TechnischerWert
        Get
            Return _SchrägungswinkelRitzel
        End Get
        Set(ByVal value As TechnischerWert)
            _SchrägungswinkelRitzel = value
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
    ''' Angabe des Reibungskoeffizient
    ''' </summary>
    ''' <remarks></remarks>
    Private _Reibung As TechnischerWert
    ''' <summary>
    ''' Angabe des Reibungskoeffizient
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Reibung() As TechnischerWert
        Get
            Return _Reibung
        End Get
        Set(ByVal value As TechnischerWert)
            _Reibung = value
        End Set
    End Property

    Private _Wirkungsgrad As TechnischerWert
    ''' <summary>
    ''' Angabe des Wirkungsgrads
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

End Class
#End Region

#Region "Last"
''' <summary>
''' This name must stay unique among the Last classes of all drive kinds, for the same serializer
''' reason as Applikation.
''' </summary>
<XmlType("RitzelZahnstange.Last")> _
Public Class Last
    Inherits LastObjekt
    Public Sub New()
         
    End Sub

#Region "Eigenschaften"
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
    ''' Masse der Last, die auf der Zahnstange bewegt wird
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
    ''' The element name matches the one in Spindel.Last. Only the XmlType of the enclosing class
    ''' tells the two apart.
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

#Region "Lastausgleich"
''' <summary>
''' Ausgleichsmasse and Ausgleichskraft are stored independently, and nothing here derives one from
''' the other.
''' </summary>
<XmlType("RitzelZahnstange.Lastausgleich")> _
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

    Private _Ausgleichsmasse As TechnischerWert
    ''' <summary>
    ''' Masse der maschinengebunden Ausgleichsmasse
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


    Private _Ausgleichskraft As TechnischerWert
    ''' <summary>
    ''' Entgegenwirkende statische Kraft, die sich auf Grund einer kontinuierlichen Gewichtskraft einstellt
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Ausgleichskraft() As TechnischerWert
        Get
            Return _Ausgleichskraft
        End Get
        Set(ByVal value As TechnischerWert)
            _Ausgleichskraft = value
        End Set
    End Property

End Class
#End Region

End Namespace
