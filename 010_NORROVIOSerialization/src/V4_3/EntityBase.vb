' Base class for model version 4.3 entities; its only member reports ModelVersion 4.3.
Imports NORROVIO.Serialization.V1_0

Namespace V4_3

    Public Class EntityBase
        Inherits UpgradeInfoBase

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.3
            End Get
        End Property
    End Class
End Namespace
