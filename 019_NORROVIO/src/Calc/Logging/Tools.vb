Imports PELNOVAN.Tools

Namespace NORROVIO.Calc.Logging
  Public Class Tools

    ''' <summary>
    ''' Bildet die Logger.Trace-Schnittstelle für die Rundungslogik ab
    ''' </summary>
    ''' <param name="value">Wert vor Rundung</param>
    Public Shared Function TraceRunden(value As Double) As Double
      ' Returns the value unchanged; nothing is rounded or traced here.
      Return value
    End Function

  End Class

End Namespace
