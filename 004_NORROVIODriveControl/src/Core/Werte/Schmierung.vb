' Plain data holder; nothing here constrains the length of the array p.
Namespace Core.Werte
Public Class Schmierung

    Public Property Typ As String
    Public Property V_Klasse As String
    Public Property f As Double
    Public Property p As Double()

End Class
End Namespace
