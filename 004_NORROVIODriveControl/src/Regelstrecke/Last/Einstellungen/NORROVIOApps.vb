' Keeps one NORROVIOApplicationDefaults per application type, in an array indexed by the
' Applikation value, together with the selected application and load case. The constructor fills
' slots 1 to 10 and leaves slot 0 empty. AppFormType and AppType, and through AppType also
' CurrentAppDefaults, turn a 0 into Applikation.Allgemein. The nested enums supply the load-case
' flags and the side indices that NORROVIOApplicationDefaults uses.
Namespace Regelstrecke.Last.Einstellungen
Public Class NORROVIOApps
#Region "Enums"
    ''' <summary>
    ''' Bit flags: eFall123 is 1 Or 2 Or 4 = 7 and eAlle is 15, so cases can be combined and tested
    ''' with And.
    ''' </summary>
    Public Enum eRelLastFaelle
        eFall1 = 1 'BA_Beschleunigen / Bremsen / Heben
        eFall2 = 2 'Dauerbetrieb_Beschleunigen / Bremsen / Heben
        eFall3 = 4 'Lastfall_Beladen
        eFall4 = 8
        eFall123 = eFall1 Or eFall2 Or eFall3
        eAlle = eFall1 Or eFall2 Or eFall3 Or eFall4
    End Enum

    ''' <summary>
    ''' These values are used directly as array indices in NORROVIOApplicationDefaults, so they must
    ''' stay 0 and 1.
    ''' </summary>
    Public Enum eLastDynamikSeiten
        eAbtrieb_Seite = 0
        eAntrieb_Seite = 1
    End Enum

    Public Enum eMotorDrehRichtung
        eRechts
        eLinks
    End Enum


    Public Enum BetriebsdauerEingabeTyp
        BetriebZeit
        AnzahlZyklen
    End Enum

#End Region

#Region "Variables"
    Private Const AppCount As Integer = 10
    Private maApps() As NORROVIOApplicationDefaults

    Private _apptype As Applikation
    Private _betriebsTyp As Lastfall
#End Region

#Region "Events"
    Sub New(ByVal appType As Applikation)
        _apptype = appType
        ' ReDim with upper bound 10 gives 11 slots, 0 to 10. The loop fills 1 to 10, so slot 0
        ' stays Nothing.
        ReDim maApps(AppCount)
        For lAppCnt As Integer = 1 To AppCount
            maApps(lAppCnt) = New NORROVIOApplicationDefaults
        Next lAppCnt
    End Sub
#End Region


#Region "Public Properties"
    ''' <summary>
    ''' Counts the filled slots, not the array length of 11.
    ''' </summary>
    Public ReadOnly Property ItemsCount() As Integer
        Get
            Return AppCount
        End Get
    End Property
    ''' <summary>
    ''' Indexes by the raw enum value with no mapping, so 0 returns Nothing and values above 10
    ''' throw.
    ''' </summary>
    Default Public Property Item(ByVal index As Applikation) As NORROVIOApplicationDefaults
        Get
            Return maApps(CInt(index))
        End Get
        Set(ByVal Value As NORROVIOApplicationDefaults)
            maApps(CInt(index)) = Value
        End Set
    End Property
    Public ReadOnly Property AppFormType(ByVal Index As Applikation) As NORROVIOApplicationDefaults
        Get
            If Index = 0 Then Index = Applikation.Allgemein
            Return maApps(CInt(Index))
        End Get
    End Property

    Public Property AppType() As Applikation
        Get
            ' The getter also stores Allgemein in the field when it finds 0.
            If _apptype = 0 Then _apptype = Applikation.Allgemein
            Return _apptype
        End Get
        Set(ByVal Value As Applikation)
            _apptype = Value
        End Set
    End Property

    Public ReadOnly Property AppFormShortName(ByVal ShortName As String) As NORROVIOApplicationDefaults
        Get
            ' Matching ignores case because both sides go through ToUpper, and the first hit from
            ' slot 1 upward wins. Every slot and its KurzerName must be set, since each is
            ' dereferenced. A Nothing argument throws on Length.
            If ShortName.Length = 0 Then Return Nothing
            ShortName = ShortName.ToUpper()
            Dim Range As Integer = UBound(maApps)
            For Pos As Integer = 1 To Range
                If maApps(Pos).KurzerName.ToUpper = ShortName Then Return maApps(Pos)
            Next
            Return Nothing
        End Get
    End Property
    Public Property BetriebsTyp As Lastfall
        Get
            Return _betriebsTyp
        End Get
        Set(ByVal value As Lastfall)
            _betriebsTyp = value
        End Set
    End Property

    Public ReadOnly Property CurrentAppDefaults As NORROVIOApplicationDefaults
        Get
            ' Reads through AppType, so a value of 0 returns the Allgemein slot.
            Return maApps(CInt(AppType))
        End Get
    End Property
#End Region
End Class
End Namespace
