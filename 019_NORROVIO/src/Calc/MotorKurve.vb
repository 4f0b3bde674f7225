' Builds a speed/torque curve by copying each point of a motor's Kennlinie into the parallel
' arrays n and T, so index i in both arrays describes the same point. The shared constructor calls
' TransformableSolver.CalcDetailedGenerator once, before the type is first used.
Imports NORROVIO.DriveControl
Imports PELNOVAN.Tools

Namespace NORROVIO.Calc
    Public Class MotorKurve

        ''' <summary>
        ''' Speed of each curve point, index-aligned with T.
        ''' </summary>
        Public n As Double()
        Public T As Double()

        Shared Sub New()
            NORROVIO.Solving.TransformableSolver.CalcDetailedGenerator()
        End Sub

        Public Sub New(Kurventyp As String, motor As Entities.Motor, A_s As Double, n_MsL As Double, n_sL As Double)

            Dim Punkte As Integer

            'Vorbelegung der Kurventabelle
            ReDim T(motor.Kennlinie.Length - 1)
            ' One slot per Kennlinie point; an empty Kennlinie gives ReDim(-1), which makes
            ' zero-length arrays, so the loop does not run.
            ReDim n(motor.Kennlinie.Length - 1)

            For Punkte = 0 To motor.Kennlinie.Length - 1
                n(Punkte) = motor.Kennlinie(Punkte).n
                T(Punkte) = motor.Kennlinie(Punkte).T
            Next

        End Sub

        Public Function UmrechnungFreqDrehz(Freq As Double, A_s As Double) As Double
            Return 0
        End Function

        Public Function PruefeLastpunkt(cyc_n As Double, cyc_T As Double) As Double
            'Erläuterungen zur Funktion sind unp siehe Doku/Matlab
        End Function

        Public Function PruefeDrehzahlpunkt(cyc_n As Double) As Double
            'Erläuterungen zur Funktion sind unp siehe Doku/Matlab
        End Function

        Public Sub DerateContKurve(K_Temperatur As Double, K_Aufstellhoehe As Double)

        End Sub

    End Class

End Namespace
