Namespace Entities
''' <summary>
''' The String fields may be Nothing. Baugroesse, StufenUebersetzung, Planetenradzahl and T_Max
''' cannot hold NULL.
''' </summary>
Public Class GetriebeVerzahnung
    Public Property Verzahnung As String           'Verzahnung nvarchar(255)
    Public Property Typ As String                  'Typ nvarchar(255)
    Public Property Baugroesse As Integer            'Baugroesse [int]
    Public Property StufenUebersetzung As Double            'StufenUebersetzung [float]
    Public Property Planetenradzahl As Double       'Planetenradzahl float
    Public Property Einbau As String                'Einbau nvarchar(255)
    Public Property T_Max As Double                'T_Max nvarchar(255)
    Public Property Grenzflanke As String           'Grenzflanke nvarchar(255)
    Public Property Oberflaeche As String           'Oberflaeche nvarchar(255)

End Class
End Namespace
