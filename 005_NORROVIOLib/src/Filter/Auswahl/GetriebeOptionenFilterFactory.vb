' Offers a Create method that returns a GetriebeOptionenFilterManager.
Namespace Filter.Auswahl
Public Class GetriebeOptionenFilterFactory

    Public Function Create() As GetriebeOptionenFilterManager

    End Function

End Class
End Namespace
