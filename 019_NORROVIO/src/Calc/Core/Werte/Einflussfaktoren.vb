Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Specifies the influence factors
''' </summary>
Public Structure Einflussfaktoren

    ' Einflussfaktor PsiZDK 1. Segment 
    Public PsiZDK1 As Double
    ' Einflussfaktor PsiZDK 2. Segment 
    Public PsiZDK2 As Double
    ' Einflussfaktor PsiZDK 3. Segment 
    Public PsiZDK3 As Double
    ' Einflussfaktor PsiBK 1. Segment 
    Public PsiBK1 As Double
    ' Einflussfaktor PsiBK 2. Segment 
    Public PsiBK2 As Double
    ' Einflussfaktor PsiBK 3. Segment 
    Public PsiBK3 As Double
    ' Einflussfaktor PsiTK 1. Segment 
    Public PsiTK1 As Double
    ' Einflussfaktor PsiTK 2. Segment 
    Public PsiTK2 As Double
    ' Einflussfaktor PsiTK 3. Segment 
    Public PsiTK3 As Double

End Structure
End Namespace
