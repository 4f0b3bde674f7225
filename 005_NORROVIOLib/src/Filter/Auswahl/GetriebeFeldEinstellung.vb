' Specialises FeldEinstellung for Getriebe, passing the field name and option selector straight to
' the base.
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Auswahl
Public Class GetriebeFeldEinstellung
    Inherits FeldEinstellung(Of Getriebe)

    Public Sub New(feldName As String, optionSelector As Func(Of Getriebe, String))
        MyBase.New(feldName, optionSelector)
    End Sub
End Class
End Namespace
