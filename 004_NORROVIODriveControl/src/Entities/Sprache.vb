Namespace Entities
''' <summary>
''' Two languages with explicit values 1 and 2; 0 is unnamed.
''' </summary>
Public Enum Sprache
    Deutsch = 1
    Englisch = 2
End Enum
End Namespace
