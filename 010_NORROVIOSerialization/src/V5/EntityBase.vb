' Reports model version 5.0 for entities built on UpgradeInfoBase.
Namespace V5
    Public Class EntityBase : Inherits UpgradeInfoBase

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 5.0
            End Get
        End Property
    End Class
End Namespace
