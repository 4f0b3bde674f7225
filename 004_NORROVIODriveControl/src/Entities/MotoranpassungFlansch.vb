' Holds the dimensional data of one flange row, mostly Double measurements plus a few text and
' flag fields, and builds itself from a database row through GetMotoranpassungFlansch. Every
' property is a plain get/set over its backing field, so values can also be changed one by one
' after the factory returns. Nothing validates the values or links them to each other.
Namespace Entities
Public Class MotoranpassungFlansch
    Private _Identnummer As Long
    Public Property Identnummer() As Long
        Get
            Return _Identnummer
        End Get
        Set(ByVal value As Long)
            _Identnummer = value
        End Set
    End Property

    Private _Flanschreihe As String
    Public Property Flanschreihe() As String
        Get
            Return _Flanschreihe
        End Get
        Set(ByVal value As String)
            _Flanschreihe = value
        End Set
    End Property

    ''' <summary>
    ''' D30 is a Double here and in Motoranpassung_Spannsystem, but an Integer in
    ''' MotorwellenDurchmesser.
    ''' </summary>
    Private _D30 As Double
    Public Property D30() As Double
        Get
            Return _D30
        End Get
        Set(ByVal value As Double)
            _D30 = value
        End Set
    End Property

    Private _OP_An_Text As String
    Public Property OP_An_Text() As String
        Get
            Return _OP_An_Text
        End Get
        Set(ByVal value As String)
            _OP_An_Text = value
        End Set
    End Property

    Private _Zentrierdurchmesser_Motorflansch As Double
    Public Property Zentrierdurchmesser_Motorflansch() As Double
        Get
            Return _Zentrierdurchmesser_Motorflansch
        End Get
        Set(ByVal value As Double)
            _Zentrierdurchmesser_Motorflansch = value
        End Set
    End Property

    Private _Lochkreisdurchmesser_Motorflansch As Double
    Public Property Lochkreisdurchmesser_Motorflansch() As Double
        Get
            Return _Lochkreisdurchmesser_Motorflansch
        End Get
        Set(ByVal value As Double)
            _Lochkreisdurchmesser_Motorflansch = value
        End Set
    End Property

    Private _Ausfuehrung_Motorflansch As String
    Public Property Ausfuehrung_Motorflansch() As String
        Get
            Return _Ausfuehrung_Motorflansch
        End Get
        Set(ByVal value As String)
            _Ausfuehrung_Motorflansch = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other dimensions, the thread diameter is kept as text and read with the string
    ''' converter, so no arithmetic can be done on it without parsing.
    ''' </summary>
    Private _Gewindedurchmesser As String
    Public Property Gewindedurchmesser() As String
        Get
            Return _Gewindedurchmesser
        End Get
        Set(ByVal value As String)
            _Gewindedurchmesser = value
        End Set
    End Property

    Private _Gewindetiefe As Double
    Public Property Gewindetiefe() As Double
        Get
            Return _Gewindetiefe
        End Get
        Set(ByVal value As Double)
            _Gewindetiefe = value
        End Set
    End Property

    Private _Zentrierlaenge_Motorflansch As Double
    Public Property Zentrierlaenge_Motorflansch() As Double
        Get
            Return _Zentrierlaenge_Motorflansch
        End Get
        Set(ByVal value As Double)
            _Zentrierlaenge_Motorflansch = value
        End Set
    End Property

    Private _WL_Motorflansch As Double
    Public Property WL_Motorflansch() As Double
        Get
            Return _WL_Motorflansch
        End Get
        Set(ByVal value As Double)
            _WL_Motorflansch = value
        End Set
    End Property

    Private _Gesamtbreite As Double
    Public Property Gesamtbreite() As Double
        Get
            Return _Gesamtbreite
        End Get
        Set(ByVal value As Double)
            _Gesamtbreite = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as Double here, while MotoranpassungQuadratmaßgrenze keeps its Quadratmaß as Integer,
    ''' so comparing the two converts between types.
    ''' </summary>
    Private _Quadratmaß As Double
    Public Property Quadratmaß() As Double
        Get
            Return _Quadratmaß
        End Get
        Set(ByVal value As Double)
            _Quadratmaß = value
        End Set
    End Property

    Private _Eckendurchmesser As Double
    Public Property Eckendurchmesser() As Double
        Get
            Return _Eckendurchmesser
        End Get
        Set(ByVal value As Double)
            _Eckendurchmesser = value
        End Set
    End Property


    Private _Gewicht As Double
    Public Property Gewicht() As Double
        Get
            Return _Gewicht
        End Get
        Set(ByVal value As Double)
            _Gewicht = value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to False when an instance is created without the factory.
    ''' </summary>
    Private _Vorzugskantenmass As Boolean
    Public Property Vorzugskantenmass() As Boolean
        Get
            Return _Vorzugskantenmass
        End Get
        Set(ByVal value As Boolean)
            _Vorzugskantenmass = value
        End Set
    End Property


    ''' <summary>
    ''' Reads each property from the column of the same name, so a renamed or dropped column makes
    ''' the DataRow indexer throw for that key. A Nothing dataRow fails on the first lookup.
    ''' Conversions go through Nova.DBConvert, one per target type: Int64 for the identifier, String
    ''' for text, Double for measurements and Bool for the flag.
    ''' </summary>
    Public Shared Function GetMotoranpassungFlansch(dataRow As DataRow) As MotoranpassungFlansch
        ' Only Gewindetiefe and Gewicht apply GetValueOrDefault to the converted value, so where
        ' that result holds no value these two receive 0. The other Double columns take the
        ' converter's result as it comes.
        Return New MotoranpassungFlansch() With {
            .Identnummer = Nova.DBConvert.ToInt64(dataRow("Identnummer")),
            .Flanschreihe = Nova.DBConvert.ToString(dataRow("Flanschreihe")),
            .D30 = Nova.DBConvert.ToDouble(dataRow("D30")),
            .OP_An_Text = Nova.DBConvert.ToString(dataRow("OP_An_Text")),
            .Zentrierdurchmesser_Motorflansch = Nova.DBConvert.ToDouble(dataRow("Zentrierdurchmesser_Motorflansch")),
            .Lochkreisdurchmesser_Motorflansch = Nova.DBConvert.ToDouble(dataRow("Lochkreisdurchmesser_Motorflansch")),
            .Ausfuehrung_Motorflansch = Nova.DBConvert.ToString(dataRow("Ausfuehrung_Motorflansch")),
            .Gewindedurchmesser = Nova.DBConvert.ToString(dataRow("Gewindedurchmesser")),
            .Gewindetiefe = Nova.DBConvert.ToDouble(dataRow("Gewindetiefe")).GetValueOrDefault(),
            .Zentrierlaenge_Motorflansch = Nova.DBConvert.ToDouble(dataRow("Zentrierlaenge_Motorflansch")),
            .WL_Motorflansch = Nova.DBConvert.ToDouble(dataRow("WL_Motorflansch")),
            .Gesamtbreite = Nova.DBConvert.ToDouble(dataRow("Gesamtbreite")),
            .Quadratmaß = Nova.DBConvert.ToDouble(dataRow("Quadratmaß")),
            .Vorzugskantenmass = Nova.DBConvert.ToBool(dataRow("Vorzugskantenmass")),
            .Eckendurchmesser = Nova.DBConvert.ToDouble(dataRow("Eckendurchmesser")),
            .Gewicht = Nova.DBConvert.ToDouble(dataRow("Gewicht")).GetValueOrDefault()
    }
    End Function
End Class
End Namespace
