Namespace Entities
''' <summary>
''' Baureihe, Baugroesse, AnzStufen and Uebersetzung have the same names and types as
''' GetriebeStrukturKey, so a key can be built from this record. Keep these types in step.
''' </summary>
Public Class GetriebeStruktur
    Public Property Baureihe As String         'Baureihe varchar(128) NOT NULL,
    Public Property Baugroesse As Integer      'Baugroesse varchar(128) NOT NULL,
    Public Property AnzStufen As Integer       'AnzStufen varchar(128) NOT NULL,
    Public Property Uebersetzung As Double         'Uebersetzung float NOT NULL,
    Public Property Verzahnung_1 As String     'Verzahnung_1 varchar(128)	NULL,
    Public Property Verzahnung_2 As String     'Verzahnung_2 varchar(128)	NULL,
    Public Property Verzahnung_3 As String     'Verzahnung_3 varchar(128)	NULL,
    Public Property Verzahnung_4W As String    'Verzahnung_4W varchar(128)	NULL,

End Class
End Namespace
