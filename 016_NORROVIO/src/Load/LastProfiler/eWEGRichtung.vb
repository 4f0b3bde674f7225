' Encodes a direction as a signed integer: -1 for negative, +1 for positive.
Namespace Load.LastProfiler

    Public Enum eWEGRichtung As Integer
        eNegativ = -1
        ePositiv = 1
    End Enum

End Namespace
