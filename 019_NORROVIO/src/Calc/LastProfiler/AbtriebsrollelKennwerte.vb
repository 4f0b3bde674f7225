Namespace NORROVIO.Calc.LastProfiler

    ''' <summary>
    ''' Kennwerte der Abtriebsrolle eines Wicklers (am Enddurchmesser), nach deren Namen die
    ''' Ergebnisschlüssel der Gruppe AbtriebsrolleKennwerte heißen.
    ''' </summary>
    Public Class AbtriebsrollelKennwerte
        Public Property MaxAbtriebsdrehzahl As Double
        Public Property MittlereAbtriebsdrehzahl As Double
        Public Property MaxAbtriebsdrehmoment As Double
        Public Property MittleresAbtriebsdrehmoment7 As Double
    End Class

End Namespace
