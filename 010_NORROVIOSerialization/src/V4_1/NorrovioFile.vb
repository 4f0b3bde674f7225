' Base for V4.1 file types; reports ModelInfo.Version as their model version.
Namespace V4_1
Public MustInherit Class NorrovioFile
    Inherits NorrovioFileBase

    Public Overrides ReadOnly Property ModelVersion As Double
        Get
            Return ModelInfo.Version
        End Get
    End Property

End Class
End Namespace
