' Formats a voltage and its type; for example, 24 and "AC" give "24V AC".
Namespace Helpers
Public Class RegelstreckenHelper
    Public Shared Function GetSpannungString(spannungWert As Double, spannungsTyp As String) As String
        Return $"{spannungWert}V {spannungsTyp}"
    End Function
End Class
End Namespace
