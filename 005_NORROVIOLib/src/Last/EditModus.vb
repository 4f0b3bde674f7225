' Two edit modes; Bewegung is zero and therefore the default value.
Namespace Last
    Public Enum EditModus
        Bewegung
        Zusatzdaten
    End Enum
End Namespace
