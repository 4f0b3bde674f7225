' Builds the drive-type choices for a selection list, pairing each FahrantriebTyp with a localized
' display text. Instances come only from the shared GetFahrantriebe, since the constructor is
' private.
Imports Nova.Web.Language.V2

Namespace Regelstrecke.Last.Einstellungen
Public Class FahrantriebTypMapping
    Private _Typ As FahrantriebTyp
    Private _DisplayName As String

#Region "Constructors"
    Private Sub New(ByVal typ As FahrantriebTyp, ByVal displayName As String)
        Me.Typ = typ
        Me.DisplayName = displayName
    End Sub
#End Region

#Region "Public Properties"
    Private Property Typ As FahrantriebTyp
        Get
            Return _Typ
        End Get
        Set(value As FahrantriebTyp)
            _Typ = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the enum value as its integer, so callers can store or compare it without the
    ''' private Typ property.
    ''' </summary>
    Public ReadOnly Property TypID As Int32
        Get
            Return Typ
        End Get
    End Property
    Public Property DisplayName As String
        Get
            Return _DisplayName
        End Get
        Set(value As String)
            _DisplayName = value
        End Set
    End Property

#End Region

#Region "Public methodes"

    ''' <summary>
    ''' Builds a new list on each call, and the display texts are looked up through lng at that
    ''' moment.
    ''' </summary>
    Public Shared Function GetFahrantriebe(ByVal lng As Language, ByVal ngvRad As Boolean) As List(Of FahrantriebTypMapping)
        Dim lTypen = New List(Of FahrantriebTypMapping)
        lTypen.Add(New FahrantriebTypMapping(FahrantriebTyp.Direkt, lng.Text("norrovio_lblFan_TypAntrieb_Direkt")))
        lTypen.Add(New FahrantriebTypMapping(FahrantriebTyp.Gefedert, lng.Text("norrovio_lblFan_TypAntrieb_Gefedert")))

        ' When ngvRad is True, the list holds only Direkt and Gefedert. Otherwise the two Mecanum
        ' entries follow, giving four items in this fixed order.
        If ngvRad = False Then
            lTypen.Add(New FahrantriebTypMapping(FahrantriebTyp.MecanumLinks, lng.Text("norrovio_lblFan_TypAntrieb_MecanumLinks")))
            lTypen.Add(New FahrantriebTypMapping(FahrantriebTyp.MecanumRechts, lng.Text("norrovio_lblFan_TypAntrieb_MecanumRechts")))
        End If

        Return lTypen
    End Function

#End Region

End Class
End Namespace
