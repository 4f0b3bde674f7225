' Common base for V4_4 file types; subclasses inherit ModelVersion 4.4, and only they can call the
' constructor.
Namespace V4_4

Public MustInherit Class NorrovioFile
    Inherits NorrovioFileBase


    Protected Sub New()

    End Sub

    Public Overrides ReadOnly Property ModelVersion As Double
        Get
            Return 4.4
        End Get
    End Property


End Class

End Namespace
