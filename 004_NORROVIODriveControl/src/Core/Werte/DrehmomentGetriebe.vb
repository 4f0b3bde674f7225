' Plain mutable data holder with no logic of its own: scalar Double values sit beside a Stufen
' dictionary keyed by Enums.Planetenstufe and attached Kennfeld and Schmierung objects, all of
' which stay Nothing until a caller assigns them.
Namespace Core.Werte
Public Class DrehmomentGetriebe

    Public Property SPS As String
    Public Property A_Spannsystem As Double
    Public Property A_Wellen As Double
    Public Property A_TZ As Double
    Public Property A_TMax As Double
    Public Property A_Lh As Double
    Public Property A_nMax As Double
    Public Property T2Max As Double
    Public Property T2Z As Double
    Public Property T2D As Double
    Public Property Auslastungszahl As Double
    Public Property ID As Integer

    ''' <summary>
    ''' Keying by the enum allows at most one Verzahnungsstufe per Planetenstufe value, and adding a
    ''' duplicate key throws.
    ''' </summary>
    Public Property Stufen As Dictionary(Of Enums.Planetenstufe, Verzahnungsstufe)
    Public Property Kennfeld As Kennfeld
    Public Property Schmierung As Schmierung

    Public Property Typ_Spannsystem As String
    Public Property T_Spannsystem As Double
    Public Property T_Wellen As Double
    Public Property LhMax As Double
    Public Property LhMaxIntern As Double
    Public Property MinimalVerzahnungslebensdauer As Double
End Class
End Namespace
