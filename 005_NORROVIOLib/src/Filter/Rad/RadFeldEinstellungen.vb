' Builds one shared map from Rad field to its setting, reached through Instance; the constructor
' registers only Durchmesser, with Durchmesser.ToString() as its option text.
Namespace Filter.Rad

  Public Class RadFeldEinstellungen

    Private ReadOnly _radFeldEinstellungen As IDictionary(Of RadFeld, RadFeldEinstellung)

    ''' <summary>
    ''' Lazy calls the public parameterless constructor on the first read of Instance, thread-safely
    ''' by default.
    ''' </summary>
    Private Shared ReadOnly InstanceLazy As New Lazy(Of RadFeldEinstellungen)

    Public Shared ReadOnly Property Instance As RadFeldEinstellungen
      Get
        Return InstanceLazy.Value
      End Get
    End Property

    Public Sub New()
      Dim radFeldEinstellungen As New Dictionary(Of RadFeld, RadFeldEinstellung)
      radFeldEinstellungen.Add(RadFeld.Durchmesser, New RadFeldEinstellung(
                               feldName:="Durchmesser",
                               optionSelector:=Function(r) r.Durchmesser.ToString()))
      _radFeldEinstellungen = radFeldEinstellungen
    End Sub

    Public Function GetFeldEinstellung(feld As RadFeld) As RadFeldEinstellung
      ' Direct indexing throws KeyNotFoundException for any field without an entry.
      Return _radFeldEinstellungen(feld)
    End Function
  End Class

End Namespace
