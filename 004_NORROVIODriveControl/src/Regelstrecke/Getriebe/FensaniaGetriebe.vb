' Describes one gearbox for the drive calculation, built from a single gearbox entity. The
' constructor looks up its output-side geometry, series data, lubricant and low-temperature
' entries through the repository, and creates the GetriebeVerluste object. Callers must pass
' ambient conditions through ReadUmgebungsDefinitionen before they use Verluste for loss torques.
' The remaining members derive product keys, option display strings, lubricant-life and
' low-temperature torque values, and shaft lengths from the loaded records.
Imports Nova.Utility
Imports NORROVIO.DriveControl.Extensions

Namespace Regelstrecke.Getriebe
    Public Class FensaniaGetriebe
        Private _dataFactory As DataFactory
        Private ReadOnly _getriebe As Entities.Getriebe
        Private ReadOnly _getriebeAbtrieb As Entities.GetriebeAbtrieb
        Private ReadOnly _getriebeHinweismeldung As Entities.GetriebeHinweismeldung
        Private _motor As Entities.Motor
        Private ReadOnly _getriebeVerluste As GetriebeVerluste
        Private ReadOnly _getriebeBaureihe As Entities.GetriebeBaureihe
        Private ReadOnly _isMda As Boolean
        Private ReadOnly _getriebeSchmierstoff As Entities.GetriebeSchmierstoff
        Private ReadOnly _getriebeTieftemperatur As Entities.GetriebeTieftemperatur

        ''' <summary>
        ''' The order of lookups matters: the series record must be loaded before the lubricant and
        ''' low-temperature lookups, which are keyed by its Schmierstoff and Viskositaet values.
        ''' </summary>
        Public Sub New(getriebe As Entities.Getriebe)
            _getriebe = getriebe
            _getriebeAbtrieb = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeAbtrieb(_getriebe.Serie, _getriebe.Baugroesse, _getriebe.OP_AbF, _getriebe.OP_AbW.ToStringFast(), _getriebe.Typ_Stufen)
            Dim getriebeUmgebungsKey = New GetriebeUmgebungsKey(_getriebe.Serie, _getriebe.Baugroesse, _getriebe.D30, _getriebe.Uebersetzung, _getriebe.OP_S)
            Dim GetriebeLeitwerteKey = New GetriebeLeitwerteKey(_getriebe.Serie, getriebe.Baugroesse, getriebe.Uebersetzung)
            _getriebeVerluste = New GetriebeVerluste(getriebeUmgebungsKey, GetriebeLeitwerteKey, getriebe.Serie, getriebe)
            _getriebeBaureihe = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeBaureihe(_getriebe.Serie)
            _isMda = _getriebeBaureihe.MDA
            _getriebeSchmierstoff = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeSchmierstoff(_getriebeBaureihe.Schmierstoff)
            _getriebeTieftemperatur = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeTieftemperatur(_getriebeBaureihe.Viskositaet)
        End Sub

        ''' <summary>
        ''' Concatenates series, size, ratio and option codes. For size 63 and ratio 7 the numeric
        ''' part reads "063-007-", and OP_An follows after a final "-". Options that are empty
        ''' strings simply drop out of the key.
        ''' </summary>
        Public Function ProductKey(Optional withMotorAn As Boolean = False) As String
            Dim key As String = _getriebe.Serie & _getriebe.Baugroesse.ToString("000") & "-" & _getriebe.Uebersetzung.ToString("000") & "-"
            key &= _getriebe.OP_Ver & _getriebe.OP_S & _getriebe.OP_Obf _
                 & _getriebe.OP_AbW.ToStringFast() & _getriebe.OP_AbF _
                 & _getriebe.OP_AntrSys & _getriebe.OP_Spa & "-" & _getriebe.OP_An

            Return key
        End Function

        Public Sub ReadUmgebungsDefinitionen(umgebungsbedingungen As Umgebungsbedingungen.Umgebungsbedingungen)
            _getriebeVerluste.ReadVerlustparameter(umgebungsbedingungen)
        End Sub

        ''' <summary>
        ''' Exponential lubricant-life bound f1 * f2^temperatur, rounded to a whole number with
        ''' Math.Round's default to-even rule; the upper-bound function below has the same form.
        ''' </summary>
        Public Function Calc_LhOil_Untergrenze(temperatur As Double) As Double
            Return Math.Round(_getriebeSchmierstoff.f1_Untergrenze * _getriebeSchmierstoff.f2_Untergrenze ^ temperatur)
        End Function

        Public Function Calc_LhOil_Obergrenze(temperatur As Double) As Double
            Return Math.Round(_getriebeSchmierstoff.f1_Obergrenze * _getriebeSchmierstoff.f2_Obergrenze ^ temperatur)
        End Function

        ''' <summary>
        ''' Scales the rated torque by a cubic polynomial in degrees Celsius and rounds to one
        ''' decimal. Without a low-temperature record, T2N comes back unchanged. Inputs above 90 °C
        ''' use the 90 °C factor, so 400 K and 363.15 K give the same result; there is no lower
        ''' clamp.
        ''' </summary>
        Public Function GetT2N_TiefTemperaturschmierung(T2N As Double, temperaturKelvin As Double) As Double
            If _getriebeTieftemperatur Is Nothing Then Return T2N

            Dim temperaturGrad As Double = temperaturKelvin - 273.15
            If temperaturGrad > 90 Then temperaturGrad = 90

            Return Math.Round(T2N * (_getriebeTieftemperatur.a * Math.Pow(temperaturGrad, 3) +
                                     _getriebeTieftemperatur.b * Math.Pow(temperaturGrad, 2) +
                                     _getriebeTieftemperatur.c * temperaturGrad +
                                     _getriebeTieftemperatur.d), 1)
        End Function

        Public ReadOnly Property Verluste As GetriebeVerluste
            Get
                Return _getriebeVerluste
            End Get
        End Property

        Public ReadOnly Property GetriebeBaureihe As Entities.GetriebeBaureihe
            Get
                Return _getriebeBaureihe
            End Get
        End Property

        Public ReadOnly Property Getriebe As Entities.Getriebe
            Get
                Return _getriebe
            End Get
        End Property

        Public ReadOnly Property GetriebeAbtrieb As Entities.GetriebeAbtrieb
            Get
                Return _getriebeAbtrieb
            End Get
        End Property

        Public WriteOnly Property Motor As Entities.Motor
            Set(value As Entities.Motor)
                _motor = value
            End Set
        End Property

        Public ReadOnly Property IsMDA As Boolean
            Get
                Return _isMda
            End Get
        End Property

        Public ReadOnly Property Exists As Boolean
            Get
                Return _getriebe IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Returns the option code with a fixed prefix, or "" when the code is Nothing or empty;
        ''' the two properties below follow the same rule.
        ''' </summary>
        Public ReadOnly Property OP_Antrieb As String
            Get
                Dim result = If(_getriebe.OP_An, "")
                If Not String.IsNullOrEmpty(result) Then
                    result = "norrovio_OPAn_" & result
                    Return result
                Else
                    Return ""
                End If
            End Get
        End Property
        Public ReadOnly Property OP_AbtriebFlanch As String
            Get
                Dim result = If(_getriebe.OP_AbF, "")
                If Not String.IsNullOrEmpty(result) Then
                    result = "norrovio_OPAbF_" & result
                    Return result
                Else
                    Return ""
                End If
            End Get
        End Property
        ''' <summary>
        ''' The shaft option is an enum-like value, so it is turned into text with ToStringFast, the
        ''' same text that goes into the repository lookup and ProductKey.
        ''' </summary>
        Public ReadOnly Property OP_AbtriebWelle As String
            Get
                Dim result = _getriebe.OP_AbW.ToStringFast()
                If Not String.IsNullOrEmpty(result) Then
                    result = "norrovio_OPAbW_" & result
                    Return result
                Else
                    Return ""
                End If
            End Get
        End Property
        ''' <summary>
        ''' Pairs the raw code with its prefixed form. An empty option yields just " - ", because
        ''' the prefixed part is also empty.
        ''' </summary>
        Public ReadOnly Property Druck_OP_Antrieb As String
            Get
                Return _getriebe.OP_An & " - " & OP_Antrieb
            End Get
        End Property
        Public ReadOnly Property Druck_OP_AbtriebFlanch As String
            Get
                Return _getriebe.OP_AbF & " - " & OP_AbtriebFlanch
            End Get
        End Property
        Public ReadOnly Property Druck_OP_AbtriebWelle As String
            Get
                Return _getriebe.OP_AbW.ToStringFast() & " - " & OP_AbtriebWelle
            End Get
        End Property
        ''' <summary>
        ''' Joins the three prefixed option strings with CR LF, so a missing option leaves a blank
        ''' line in the tooltip.
        ''' </summary>
        Public ReadOnly Property OptionenToolTipText As String
            Get
                Return OP_Antrieb & Chr(13) & Chr(10) &
                       OP_AbtriebFlanch & Chr(13) & Chr(10) &
                       OP_AbtriebWelle
            End Get
        End Property

        Public ReadOnly Property abtrieb_l3() As Double
            Get
                Return GetriebeAbtrieb.Abtrieb_l3
            End Get
        End Property

        Public ReadOnly Property abtrieb_l4() As Double
            Get
                Return GetriebeAbtrieb.Abtrieb_l4
            End Get
        End Property

        ''' <summary>
        ''' Difference of the two output lengths; for l3 = 100 and l4 = 40 it is 60.
        ''' </summary>
        Public ReadOnly Property abtrieb_m() As Double
            Get
                Return abtrieb_l3 - abtrieb_l4
            End Get
        End Property

        ''' <summary>
        ''' Exact zero checks pick the case. Both lengths zero returns -1 as a no-shaft marker. Only
        ''' l4 zero returns l3. Otherwise division binds first, so l3 = 100 and l4 = 40 give 100 -
        ''' 20 = 80.
        ''' </summary>
        Public ReadOnly Property HalbeWellenL() As Double
            Get
                If abtrieb_l4.Equals(0.0R) Then
                    If abtrieb_l3.Equals(0.0R) Then
                        Return -1
                    Else
                        Return abtrieb_l3
                    End If
                Else
                    Return abtrieb_l3 - abtrieb_l4 / 2
                End If
            End Get
        End Property

        ''' <summary>
        ''' Uses the same zero tests as HalbeWellenL, so the icon type always matches the length
        ''' case chosen there.
        ''' </summary>
        Public ReadOnly Property WellenTypeIcon() As AutoWellenLaengeType
            Get
                If abtrieb_l4.Equals(0.0R) Then
                    If abtrieb_l3.Equals(0.0R) Then
                        Return AutoWellenLaengeType.None
                    Else
                        Return AutoWellenLaengeType.Flanschwelle
                    End If
                Else
                    Return AutoWellenLaengeType.StandardWelle
                End If
            End Get
        End Property
    End Class
End Namespace
