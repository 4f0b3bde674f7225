Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe

Namespace Entities
Public Class Getriebe
    Implements IEquatable(Of Getriebe)
    Public Const SondergetriebeKennzeichen As String = "X"

    Public Property Serie As String 'PZB = Planetengetriebe Z  B--> X2MCJ, X2MCE, XP2D. Das sind zb. die Keys für das Kurzzeichen.
    Public Property Baugroesse As Integer
    Public Property Uebersetzung As Double
    Public Property OP_Ver As String
    Public Property OP_S As String
    Public Property OP_Obf As String
    Public Property OP_AbW As GetriebeAbtriebswelle
    Public Property OP_AbF As String
    Public Property OP_AntrSys As String
    Public Property OP_Spa As String
    Public Property OP_An As String
    Public Property AnzStufen As Integer
    Public Property Getriebetyp As Getriebetyp
    Public Property ST_MW As String
    Public Property D30 As Integer
    Public Property Kennung As String
    Public Property i_antrieb As Integer
    Public Property i_winkel As Integer
    Public Property i_abtrieb As Integer
    Public Property Serie_Planet As String
    Public Property Baugroesse_Planet As Integer?
    ''' <summary>
    ''' Stufentyp Verschiebungsart z.B.: 00, 12, 13
    ''' </summary>
    Public Property Typ_Stufen As Integer
    Public Property OP_An_Text As String
    Public Property Lambda As Double
    Public Property J1 As Double
    Public Property J1_Dynamik As Double
    Public Property T2Not As Double
    Public Property Verdrehspiel As Double
    Public Property Masse As Double
    Public Property cT2 As Double
    Public Property cT2_Dynamik As Double
    Public Property Daempfung_Dynamik As Double
    Public Property Wirkungsgrad As Double
    Public Property Frmax_Ab As Double
    Public Property Famax_Ab As Double
    Public Property anbau_wellend_min As Double?
    Public Property anbau_wellend_max As Double?
    Public Property anbau_zentrierd_min As Double?
    Public Property anbau_zentrierd_max As Double?
    Public Property anbau_minlaenge As Double?
    Public Property anbau_biege As Double?
    Public Property Grafikname As String
    Public Property Schutzart As GetriebeSchutzart
    Public Property T1_leer As Double
    Public Property Kippsteifigkeit As Double
    Public Property n1_Grenz_Dicht As Double
    Public Property Status_CAD As Boolean
    Public Property Preis As Integer
    Public Property Produktschluessel As String
    Public Property Flansch_Std As Boolean
    Public Property Gewicht_ohne_Flansch As Double
    Public Property Referenz_Spannsystem As Boolean
    ''' <summary>
    ''' Created with the instance, so it is not Nothing unless it is replaced later.
    ''' </summary>
    Public Property Berechnungswerte As New GetriebeBerechnungswerte
    Public Property FensaniaGetriebe As FensaniaGetriebe
    Public Property FestigkeitsDatenBerechnet As Boolean
    Public Property Lifecycle_Status As GetriebeLifecycleStatus


    ''' <summary>
    ''' Kürzel für das Geräusch
    ''' </summary>
    Public ReadOnly Property GeraeuschKuerzel As String
        Get
            ' FensaniaGetriebe has no default value, so reading this before it is assigned throws a
            ' NullReferenceException.
            Return FensaniaGetriebe.GetriebeBaureihe.Geraeusch
        End Get
    End Property
    ''' <summary>
    ''' Kompletter Wert, z.B.: ab Baugröße 110: 0P, ab Baugröße 200 nach Vereinbarung
    ''' </summary>
    Public Property GeraeuschUebersetzt As String
    Public ReadOnly Property HatFlanschWelle() As Boolean
        Get
            ' True if OP_AbW is in either repository list of flange shafts.
            Return FlanschWelle OrElse FlanschAbtriebshohlwelleMitPassstiftbohrung
        End Get
    End Property
    ''' <summary>
    ''' Kennzeichen ob für die Abtriebswelle eine Eigenschaft angegeben werden darf (C, K, B)
    ''' </summary>
    Public ReadOnly Property IstSonderwelleErlaubt() As Boolean
        Get
            Return AbtriebswelleMitPassfeder OrElse GlatteAbtriebswelle OrElse VerzahnteAbtriebswelle
        End Get
    End Property
    ''' <summary>
    ''' Kennzeichen ob es sich um eine Flansch-Welle handelt
    ''' </summary>
    Public ReadOnly Property FlanschWelle() As Boolean
        Get
            ' Asks the repository again on every read. The shaft classes therefore follow OP_AbW
            ' as it is now and the lists the repository returns.
            Return GetriebeRepository.GetFlanschWellen().Contains(OP_AbW)
        End Get
    End Property
    ''' <summary>
    ''' Kennzeichen ob es sich um eine Flansch-Abtriebshohlwelle handelt, die auch über einen Passstift verfügen kann
    ''' </summary>
    Public ReadOnly Property FlanschAbtriebshohlwelleMitPassstiftbohrung() As Boolean
        Get
            Return GetriebeRepository.GetFlanschAbtriebshohlwellenMitPassstiftbohrung().Contains(OP_AbW)
        End Get
    End Property
    ''' <summary>
    ''' Kennzeichen ob es sich um eine Abtriebshohlwelle handelt
    ''' </summary>
    Public ReadOnly Property Hohlwelle() As Boolean
        Get
            Return GetriebeRepository.GetFlanschAbtriebshohlwellenMitPassstiftbohrung().Contains(OP_AbW)
        End Get
    End Property
    ''' <summary>
    ''' Kennzeichen ob es sich um eine Welle mit Passfeder handelt
    ''' </summary>
    Public ReadOnly Property AbtriebswelleMitPassfeder() As Boolean
        Get
            Return GetriebeRepository.GetAbtriebswellenMitPassfeder().Contains(OP_AbW)
        End Get
    End Property
    ''' <summary>
    ''' Kennzeichen ob es sich um eine glatte Abtriebswelle handelt
    ''' </summary>
    Public ReadOnly Property GlatteAbtriebswelle() As Boolean
        Get
            Return GetriebeRepository.GetGlatteAbtriebswellen().Contains(OP_AbW)
        End Get
    End Property
    ''' <summary>
    ''' Kennzeichen ob es sich um eine verzahnte Abtriebswelle handelt
    ''' </summary>
    Public ReadOnly Property VerzahnteAbtriebswelle() As Boolean
        Get
            Return GetriebeRepository.GetVerzahnteAbtriebswellen().Contains(OP_AbW)
        End Get
    End Property
    Public Property DrehmomentGetriebeErgebnis As BerechnetesDrehmomentGetriebeErgebnis
    ''' <summary>
    ''' Erstellt den Produktschlüssel neu!
    ''' </summary>
    Public Sub AktualisiereProduktschlüssel()
        ' Rebuilds the key from the current options, so call this after changing any of them.
        ' "00#" pads the size to at least three digits (5 gives "005", 110 gives "110"). "00#.###"
        ' pads the ratio to three integer digits and keeps up to three decimals (5.5 gives
        ' "005.5", 10 gives "010"). The decimal separator follows the current culture, so under
        ' German settings 5.5 gives "005,5". Options that are Nothing add no text.
        Me.Produktschluessel = $"{Serie}{Baugroesse.ToString("00#")}-{Uebersetzung.ToString("00#.###")}-{OP_Ver}{OP_S}{OP_Obf}{OP_AbW.ToStringFast()}{OP_AbF}{OP_AntrSys}{OP_Spa}-{OP_An}"
    End Sub

    Public Overloads Function Equals(other As Getriebe) As Boolean Implements IEquatable(Of Getriebe).Equals
        ' Equality rests only on Produktschluessel, compared ordinally and case-sensitively. Two
        ' instances with different ratings but the same key count as equal. A key left stale after
        ' an option change gives wrong results.
        Return String.Equals(Produktschluessel, other?.Produktschluessel)
    End Function
End Class
End Namespace
