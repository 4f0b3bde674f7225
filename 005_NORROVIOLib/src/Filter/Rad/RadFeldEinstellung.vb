' Pairs a field name with a selector that turns a Rad into its option string, both passed to the
' base class.
Namespace Filter.Rad

  Public Class RadFeldEinstellung
    Inherits FeldEinstellung(Of NORROVIO.DriveControl.Entities.Rad)

    Public Sub New(feldName As String, optionSelector As Func(Of NORROVIO.DriveControl.Entities.Rad, String))
      MyBase.New(feldName, optionSelector)
    End Sub

  End Class

End Namespace
