' Single-member field enum numbered from 1, so zero is not a member.
Namespace Filter.Rad

    Public Enum RadFeld
        Durchmesser = 1
    End Enum

End Namespace
