' Specialises the generic field setting for pinions, passing name and selector straight through.
Imports NORROVIO.DriveControl

Namespace Filter.Ritzel

Public Class RitzelFeldEinstellung
    Inherits FeldEinstellung(Of Entities.Ritzel)

    Public Sub New(feldName As String, optionSelector As Func(Of Entities.Ritzel, String))
        MyBase.New(feldName, optionSelector)
    End Sub

End Class
End Namespace
