Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Vorschubkraft eines Ritzels an der Zahnstange: das Drehmoment greift am Wälzkreisradius an,
    ''' F = T / (d/2), mit T in Nm und d in mm also F = 2000·T/d in N.
    ''' </summary>
    Public Class RitzelRechner

        Public Shared Function GetMaxVorschubKraft(drehmoment As Double, waelzkreisdurchmesser As Double) As Double
            Return 2000 * drehmoment / waelzkreisdurchmesser
        End Function

    End Class
End Namespace
