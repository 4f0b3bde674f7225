' Abstract base for version 5 file classes, fixing ModelVersion at 5.0 for every subclass.
Namespace V5
    Public MustInherit Class NorrovioFile
        Inherits NorrovioFileBase

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 5.0
            End Get
        End Property
    End Class

End Namespace
