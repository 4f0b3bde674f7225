' Provides the shared routine MotorKurve's type initializer calls before first use.
Namespace NORROVIO.Solving

    Class TransformableSolver

        Public Shared Sub CalcDetailedGenerator()

        End Sub
    End Class
End Namespace
