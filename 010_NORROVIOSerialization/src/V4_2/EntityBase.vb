' Common base for 4.2 model entities; reports model version 4.2.
Namespace V4_2
    Public Class EntityBase
        Inherits UpgradeInfoBase

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.2
            End Get
        End Property

    End Class
End Namespace
