Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Sicherheiten zur Abbildung der Achse als Segmente
''' </summary>
Public Structure SegmentSicherheitenFKM

    'Segment Kerbe 1
    'ID des Segments
    Public Kerbe_1_SEGID As Integer
    'Fliessgrenze in Z-Richtung
    Public Kerbe_1_FZD As Double
    'Maximales Biegemoment im Segment
    Public Kerbe_1_MB As Double
    'Maximales Torsinomoment im Segmetn
    Public Kerbe_1_T As Double
    'Faktor zur Abbildung interner Axial-, Biege und Torsionskraft
    Public Kerbe_1_FQ As Double
    'Sicherheit gegen Fließen
    Public Kerbe_1_Sf As Double
    'Sicherheit gegen Dauerfestigkeit
    Public Kerbe_1_Sd As Double
    ''' <summary>
    ''' Af and Ad close each Kerbe block, and every block repeats the same fields with only the
    ''' number prefix changed.
    ''' </summary>
    Public Kerbe_1_Af As Double
    Public Kerbe_1_Ad As Double
    'Segment Kerbe 2
    Public Kerbe_2_SEGID As Integer
    Public Kerbe_2_FZD As Double
    Public Kerbe_2_MB As Double
    Public Kerbe_2_T As Double
    Public Kerbe_2_FQ As Double
    Public Kerbe_2_Sf As Double
    Public Kerbe_2_Sd As Double
    Public Kerbe_2_Af As Double
    Public Kerbe_2_Ad As Double
    'Segment Kerbe 3
    Public Kerbe_3_SEGID As Integer
    Public Kerbe_3_FZD As Double
    Public Kerbe_3_MB As Double
    Public Kerbe_3_T As Double
    Public Kerbe_3_FQ As Double
    Public Kerbe_3_Sf As Double
    Public Kerbe_3_Sd As Double
    Public Kerbe_3_Af As Double
    Public Kerbe_3_Ad As Double
End Structure
End Namespace
