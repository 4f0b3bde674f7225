''' <summary>
''' Language codes named as members, so that a caller gets the code with ToString.
''' </summary>
Public Enum Sprachcodes
    norrovio_Messuhr
    norrovio_AppShort
    Zubehoer_Rad
End Enum
