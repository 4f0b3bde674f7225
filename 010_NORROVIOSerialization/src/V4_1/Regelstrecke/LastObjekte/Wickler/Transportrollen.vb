Imports System.Xml.Serialization

Namespace V4_1.Regelstrecke.LastObjekte.Wickler
''' <summary>
''' The XmlType name must stay unchanged for saved files to load.
''' </summary>
<XmlType("Wickler.Transportrollen")>
Public Class Transportrollen
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As Serialization.LastTyp
        Get
            Return Serialization.LastTyp.Transportrollen
        End Get
    End Property

    Public Property Durchmesser As TechnischerWert
    Public Property Massenträgheit As TechnischerWert
    Public Property AnzahlTransportrollen As TechnischerWert

End Class
End Namespace
