Namespace Enums
    ''' <summary>
    ''' Normal is zero, the default when no type is set.
    ''' </summary>
    Public Enum AuslastungsbalkenTyp
        Normal
        Lambda      'Lambda-Balken im Baumstruktur
    End Enum
End Namespace
