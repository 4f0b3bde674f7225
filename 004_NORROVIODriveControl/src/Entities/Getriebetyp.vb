' Two gearbox types; KA is 0 and thus the default.
Namespace Entities
Public Enum Getriebetyp
    KA = 0
    W
End Enum
End Namespace
