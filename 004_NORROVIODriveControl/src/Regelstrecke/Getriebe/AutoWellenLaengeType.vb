Namespace Regelstrecke.Getriebe
''' <summary>
''' Zero, the default of an unset field, means no automatic length.
''' </summary>
Public Enum AutoWellenLaengeType
    None = 0 'Für Multistage Getriebe auto Welllen länge Nicht gewünscht
    StandardWelle = 1
    Flanschwelle = 2
End Enum
End Namespace
