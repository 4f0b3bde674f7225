Imports System.Xml.Serialization

Namespace V4_1.Regelstrecke.LastObjekte.Wickler
''' <summary>
''' The XmlType name must stay unchanged for saved files to load.
''' </summary>
<XmlType("Wickler.Material")>
Public Class Material
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As Serialization.LastTyp
        Get
            Return Serialization.LastTyp.Material
        End Get
    End Property

    Public Property Bahnbreite As TechnischerWert
    Public Property Materialdicke As TechnischerWert
    Public Property Materialdichte As TechnischerWert

End Class
End Namespace
