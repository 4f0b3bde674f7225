Imports NORROVIO.DriveControl
Imports NV.VerlaufsKurvenArt

Namespace NORROVIO.Calc.Ergebnisse

  ''' <summary>
  ''' Enthält die berechneten Ausgabewerte der Berechnungen
  ''' </summary>
  Public Class ErgebnisItem
    ''' <summary>
    ''' der zu Kalkulationszwecken verwendete Wert
    ''' </summary>
    Public Property Wert As Double
    ''' <summary>
    ''' Einheit zu diesem Messwert
    ''' </summary>
    Public Property MassID As DriveControl.Einheiten.Maß
    ''' <summary>
    ''' Bezogene Auslastung des Grenzwerts
    ''' </summary>
    Public Property Auslastung As Double
    ''' <summary>
    ''' Der für die Anzeige benötigte Sprachcode/key in der t_messuhr
    ''' </summary>
    Public Property SprachCode As String
    ''' <summary>
    ''' Kurzform für diesen Messwert, vor allem für Mittelwerte wichtig
    ''' </summary>
    Public Property Kurzzeichen As String
    ''' <summary>
    ''' Sprachneutrale Bezeichnung des Ergebnisses und der damit verbundenen Messuhr
    ''' </summary>
    Public Property SprachneutraleBezeichnung As String
    ''' <summary>
    ''' Der eindeutige Schlüssel dieses KalkParams (PK)
    ''' </summary>
    Public Property KalkulationsErgebnisKey As DriveControl.Entities.KalkulationsErgebnisKey
    ''' <summary>
    ''' der Wert für die Anzeige im Tooltipp der Progressbar
    ''' </summary>
    Public Property ProgressBarToolTipValue As Double
    ''' <summary>
    ''' der Sprachcode für die Beschriftung im Tooltipp der Progressbar
    ''' </summary>
    Public Property ProgressBarToolTipSprachCode As String

    Public Overrides Function ToString() As String
      ' Shows up to nine decimals and drops trailing zeros, e.g. 1.50 gives "1.5". The decimal
      ' separator follows the current culture. A Nothing name leaves only the colon and the value.
      Return SprachneutraleBezeichnung & ":  " & Wert.ToString("0.#########")

    End Function

    ''' <summary>
    ''' Carries value, utilisation, language codes, short symbol, unit, key and tooltip values
    ''' over to the drive-control layer; the unit is the calculation unit of MassID.
    ''' </summary>
    Public Function ToDriveControl() As DriveControl.Entities.KalkulationsErgebnis
      Return New DriveControl.Entities.KalkulationsErgebnis(Wert, Auslastung, SprachCode, Kurzzeichen,
        SprachneutraleBezeichnung, MassID, KalkulationsErgebnisKey, ProgressBarToolTipValue, ProgressBarToolTipSprachCode)
    End Function
  End Class
End Namespace
