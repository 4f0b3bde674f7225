Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Specifies segment sefety factors based on DIN
''' </summary>
Public Structure SegmentSicherheitenDIN

    ' Sicherheit Dauerfestigkeit
    Public Sd As Double
    ' Sicherheit Fließoberfläche
    Public Sf As Double
    ' Sicherheit Dauerfestigkeit Kerbe 1
    Public Kerbe_1_Sd As Double
    ' Sicherheit Fließoberfläche Kerbe 1
    Public Kerbe_1_Sf As Double
    ' Sicherheit Dauerfestigkeit Kerbe 2
    Public Kerbe_2_Sd As Double
    ' Sicherheit Fließoberfläche Kerbe 2
    Public Kerbe_2_Sf As Double
    ' Sicherheit Dauerfestigkeit Kerbe 3
    Public Kerbe_3_Sd As Double
    ' Sicherheit Fließoberfläche Kerbe 3
    Public Kerbe_3_Sf As Double

End Structure
End Namespace
