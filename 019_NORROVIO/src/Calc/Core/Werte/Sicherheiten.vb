Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Specifies stress factors of the stress rounded at the fatigue limit to the target stress
''' </summary>
Public Structure Sicherheiten

    ' SD 1. Segment | Sicherheit im Abtriebswellensegment der
    ' Querschnittsänderung gegenüber Dauerfestigkeit 
    Public SD1 As Double
    ' SD 2. Segment | Sicherheit im Abtrieb des Kraftflusses gegenüber
    ' Dauerfestigkeit
    Public SD2 As Double
    ' SD 3. Segment | Sicherheit der Wellendurchmessermitte gegenüber
    ' Dauerfestigkeit
    Public SD3 As Double
    ' SF 1. Segment | Sicherheit der Wellendurchmessermitte gegenüber
    ' Fließgrenze
    Public SF1 As Double
    ' SF 2. Segment | Sicherheit der Wellendurchmessermitte gegenüber
    ' Fließgrenze
    Public SF2 As Double
    ' SF 3. Segment | Sicherheit der Wellendurchmessermitte gegenüber
    ' Fließgrenze
    Public SF3 As Double

End Structure
End Namespace
