' Returns a gear material's tensile strength as key and yield strength as value, reduced by a
' factor that depends on the given dimension.
Imports NORROVIO.DriveControl.Entities

Namespace Rechner
Public Class WerkstoffRechner
Public Shared Function GetWerkstoffSigmaWerte(getriebeWerkstoff As GetriebeWerkstoff, werkstoffdroh As Double) As KeyValuePair(Of Double, Double)
        If (getriebeWerkstoff.GruppenID = 2 Or werkstoffdroh < 16) Then

            Return New KeyValuePair(Of Double, Double)(getriebeWerkstoff.Zugfestigkeit, getriebeWerkstoff.Streckgrenze)

        ElseIf (werkstoffdroh >= 16 And werkstoffdroh < 300) Then

            ' Between 16 and 300 both values fall logarithmically; e.g. dimension 100 over
            ' reference 16 gives log10 6.25 ≈ 0.796, so UTS ≈ 0.79 times Zugfestigkeit.
            Dim UTS = getriebeWerkstoff.Zugfestigkeit * (1 - 0.26 * Math.Log10(werkstoffdroh / getriebeWerkstoff.d_NB_Rm))
            Dim YS = getriebeWerkstoff.Streckgrenze * (1 - 0.34 * Math.Log10(werkstoffdroh / getriebeWerkstoff.d_NB_Re))
            Return New KeyValuePair(Of Double, Double)(UTS, YS)

        Else

            Return New KeyValuePair(Of Double, Double)(getriebeWerkstoff.Zugfestigkeit * 0.67, getriebeWerkstoff.Streckgrenze * 0.6)

        End If

    End Function
End Class
End Namespace
