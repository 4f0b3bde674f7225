' Pairs a user version with an expert-mode flag, so both travel together as one object.
Namespace Entities
Public Class BenutzerversionMitProdukteinsatz

    Public Sub New(benutzerversion As Benutzerversion, expertenmodus As Boolean)
        Me.Benutzerversion = benutzerversion
        Me.Expertenmodus = expertenmodus
    End Sub

    Public Property Benutzerversion As Benutzerversion
    Public Property Expertenmodus As Boolean

End Class
End Namespace
