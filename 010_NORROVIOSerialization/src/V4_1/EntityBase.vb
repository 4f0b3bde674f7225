' Base class for V4.1 entities that reports model version 4.1 to the upgrade machinery.
Imports NORROVIO.Serialization.V4_1

Namespace V4_1
    Public Class EntityBase
        Inherits UpgradeInfoBase

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.1
            End Get
        End Property

    End Class
End Namespace
