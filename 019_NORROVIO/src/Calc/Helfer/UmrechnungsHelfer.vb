Namespace NORROVIO.Calc.Helfer
  ''' <summary>
  ''' Klasse zum Umrechnen von physikalischen Größen
  ''' </summary>
  Public Class UmrechnungsHelfer

    ''' <summary>
    ''' Berechnung der Drehzahl (rpm) aus der Winkelgeschwindigkeit (radps)
    ''' </summary>
    ''' <param name="radps">Double: Winkelgeschwindigkeit in rad/s</param>
    Public Shared Function GetRpm(radps As Double) As Double
      ' One revolution is 2π rad and a minute is 60 s, e.g. 2π rad/s gives 60 rpm.
      Return (radps * 60) / (2 * Math.PI)

    End Function

  End Class
End Namespace
