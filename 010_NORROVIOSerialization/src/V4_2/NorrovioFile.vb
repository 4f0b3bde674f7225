' Base for version 4.2 file roots; every subclass reports ModelVersion 4.2.
Namespace V4_2
    Public MustInherit Class NorrovioFile
        Inherits NorrovioFileBase

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.2
            End Get
        End Property

    End Class
End Namespace
