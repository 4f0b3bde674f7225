Namespace Entities
''' <summary>
''' Each f1/f2 field pairs an Untergrenze with an Obergrenze. The Double fields cannot carry NULL.
''' </summary>
Public Class GetriebeSchmierstoff
    Public Property Schmierstoff As String               '		[Schmierstoff] [nvarchar](255) NULL,
    Public Property f1_Untergrenze As Double             '		[f1_Untergrenze] [float] NULL,
    Public Property f2_Untergrenze As Double             '		[f2_Untergrenze] [float] NULL,
    Public Property f1_Obergrenze As Double                '		[f1_Obergrenze] [float] NULL,
    Public Property f2_Obergrenze As Double                '		[f2_Obergrenze] [float] NULL,
End Class
End Namespace
