' Holds one dynamics specification, made of a selection plus time, n2, s2 and alpha2 values, and a
' helper that decides which pair of given quantities defines that selection. The helper checks its
' flags in a fixed priority order: time first, then weg, then speed.
Namespace Regelstrecke.Last.Dynamik
Public Class Dynamik
    Property Dynamikauswahl As Dynamikauswahl
    Property t As Double
    Property n2 As Double
    Property s2 As Double
    Property alpha2 As Double
End Class
Public Class Helper
    ''' <summary>
    ''' Returns the first pair that is present, so extra flags are ignored: zeit=True, weg=False,
    ''' geschwindigkeit=True, beschleunigung=True gives t_n2. Fewer than two flags set, for example
    ''' only zeit, gives Ungültig.
    ''' </summary>
    Public Shared Function GetDynamikAuswahl(zeit As Boolean, weg As Boolean, geschwindigkeit As Boolean, beschleunigung As Boolean) As Dynamikauswahl
        If zeit Then
            Select Case True
                Case weg : Return Dynamikauswahl.t_s2
                Case geschwindigkeit : Return Dynamikauswahl.t_n2
                Case beschleunigung : Return Dynamikauswahl.t_a2
            End Select
        End If
        If weg Then
            Select Case True
                Case geschwindigkeit : Return Dynamikauswahl.s2_n2
                Case beschleunigung : Return Dynamikauswahl.s2_a2
            End Select
        End If
        If geschwindigkeit AndAlso beschleunigung Then Return Dynamikauswahl.n2_a2
        Return Dynamikauswahl.Ungültig
    End Function
End Class
End Namespace
