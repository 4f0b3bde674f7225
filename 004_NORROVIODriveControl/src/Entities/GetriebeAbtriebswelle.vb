' Shaft variants numbered 1 to 14 in declaration order; inserting renumbers.
Namespace Entities
Public Enum GetriebeAbtriebswelle
    A = 1
    B
    Drei
    C
    D
    Sechs
    E
    F
    G
    H
    J
    K
    M
    T
End Enum
End Namespace
