Namespace Entities
''' <summary>
''' Spanntyp may be Nothing, but D30 and T_Max cannot.
''' </summary>
Public Class GetriebeSpannsystem
    Public Property Spanntyp As String 'nvarchar(255)	NULL
    Public Property D30 As Integer   'Int	NULL
    Public Property T_Max As Double ' float NULL

End Class
End Namespace
