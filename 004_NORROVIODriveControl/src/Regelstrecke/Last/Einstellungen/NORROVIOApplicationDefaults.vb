' Holds the settings for one application: names, icon, motion type, extra data fields and, for
' each load-dynamics side, which load cases apply. GetDatenDefaults yields a speed field chosen
' from Bewegungstyp, then the entries of ZusatzDatenDefaults. The position and time fields are
' kept apart in the shared BasisDatenDefaults, which is built once for all instances. The default
' indexer uses the eLastDynamikSeiten values 0 and 1 directly as array positions.
Namespace Regelstrecke.Last.Einstellungen
Public Class NORROVIOApplicationDefaults

    Public Const AnfangKuerzel As String = "_a"
    Public Const EndeKuerzel As String = "_e"

    Public Const Zeit As String = "t"
    Public Const ColPos As String = "POS"
    Public Const ColBezeichnung As String = "Bezeichnung"
    Public Const ColProfilType As String = "ProfilType"

#Region "Variables"
    Private _Applikation As Applikation
    Private _Name As String
    Private _KurzerName As String
    Private _NameSprachcode As String
    Private _Icon As String
    Private _Bewegungstyp As BewegungsTyp
    Private _ZusatzDatenDefaults As List(Of DatenDefaults)
    Private _LastDynamikSeite As NORROVIOApps.eLastDynamikSeiten

    ''' <summary>
    ''' Shared by every instance and filled once by the shared constructor. The DatenDefaults
    ''' objects have public setters, so a change made through one caller is seen by all.
    ''' </summary>
    Private Shared _BasisDatenDefaults As IEnumerable(Of DatenDefaults)

    ''' <summary>
    ''' Two slots, indices 0 and 1, one for each eLastDynamikSeiten value.
    ''' </summary>
    Private ReadOnly _relevanteLastfälle As NORROVIOApps.eRelLastFaelle() = New NORROVIOApps.eRelLastFaelle(1) {}
#End Region

    Shared Sub New()
        _BasisDatenDefaults = New List(Of DatenDefaults)({
            New DatenDefaults(ColPos, ColPos, Einheiten.Maß.Schleifenindex, ""),
            New DatenDefaults(Zeit, Zeit, Einheiten.Maß.Zeit, "")
        })
    End Sub

    ''' <summary>
    ''' Both sides start at eAlle, so every load case applies until a caller narrows it. The empty
    ''' list lets GetDatenDefaults enumerate even when no extra fields are added.
    ''' </summary>
    Public Sub New()
        _relevanteLastfälle(0) = NORROVIOApps.eRelLastFaelle.eAlle
        _relevanteLastfälle(1) = NORROVIOApps.eRelLastFaelle.eAlle
        ZusatzDatenDefaults = New List(Of DatenDefaults)
    End Sub


#Region "Public Properties"


    ''' <summary>
    ''' Default indexer: obj(eAntrieb_Seite) reads slot 1. A side value outside 0 and 1 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public Property RelevanteLastfälle(lastSeite As NORROVIOApps.eLastDynamikSeiten) As NORROVIOApps.eRelLastFaelle
        Get
            Return _relevanteLastfälle(CInt(lastSeite))
        End Get
        Set(value As NORROVIOApps.eRelLastFaelle)
            _relevanteLastfälle(CInt(lastSeite)) = value
        End Set
    End Property
    Public Property Applikation() As Applikation
        Get
            Return _Applikation
        End Get
        Set(ByVal value As Applikation)
            _Applikation = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Public Property KurzerName() As String
        Get
            Return _KurzerName
        End Get
        Set(ByVal value As String)
            _KurzerName = value
        End Set
    End Property
    Public Property NameSprachcode() As String
        Get
            Return _NameSprachcode
        End Get
        Set(ByVal value As String)
            _NameSprachcode = value
        End Set
    End Property
    Public Property Icon() As String
        Get
            Return _Icon
        End Get
        Set(ByVal value As String)
            _Icon = value
        End Set
    End Property
    Public Property Bewegungstyp() As BewegungsTyp
        Get
            Return _Bewegungstyp
        End Get
        Set(ByVal value As BewegungsTyp)
            _Bewegungstyp = value
        End Set
    End Property
    Public Property ZusatzDatenDefaults() As List(Of DatenDefaults)
        Get
            Return _ZusatzDatenDefaults
        End Get
        Set(value As List(Of DatenDefaults))
            _ZusatzDatenDefaults = value
        End Set
    End Property

    Public Property LastDynamikSeite() As NORROVIOApps.eLastDynamikSeiten
        Get
            Return _LastDynamikSeite
        End Get
        Set(value As NORROVIOApps.eLastDynamikSeiten)
            _LastDynamikSeite = value
        End Set
    End Property

#End Region

#Region "Shared Properties"

    Public Shared ReadOnly Property BasisDatenDefaults As IEnumerable(Of DatenDefaults)
        Get
            Return _BasisDatenDefaults
        End Get
    End Property

#End Region

#Region "Public methodes"

    ''' <summary>
    ''' Lazy iterator: Bewegungstyp and ZusatzDatenDefaults are read during enumeration, not at the
    ''' call, and each enumeration builds a new first entry. If ZusatzDatenDefaults is Nothing, the
    ''' loop throws after the first item.
    ''' </summary>
    Public Iterator Function GetDatenDefaults() As IEnumerable(Of DatenDefaults)
        ' Rotation gives the field n with Drehzahl, and every other motion type gives v with
        ' Geschwindigkeit. Neither unit type is a case in DatenDefaults.SetAutoMtrMode, so these
        ' entries do not show the inertia-calculator button.
        If Bewegungstyp = BewegungsTyp.Rotation Then
            Yield New DatenDefaults("n", "n", Einheiten.Maß.Drehzahl, "")
        Else
            Yield New DatenDefaults("v", "v", Einheiten.Maß.Geschwindigkeit, "")
        End If
        For Each zusatzDatum As DatenDefaults In ZusatzDatenDefaults
            Yield zusatzDatum
        Next
    End Function

#End Region

End Class
End Namespace
