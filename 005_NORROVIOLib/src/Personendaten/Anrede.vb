' Pairs a caller-supplied display label with an AnredeEnum value, stored as its integer ID for
' binding; GetComboListe builds the two-entry list Herr then Frau in that order.
Namespace Personendaten
  Public Class Anrede

    Public Sub New(bezeichnung As String, anrede As AnredeEnum)
      Me.Bezeichnung = bezeichnung
      Me.ID = anrede
    End Sub

    Public Property Bezeichnung As String
    Public Property ID As Integer

    Public Shared Function GetComboListe(bezeichnungHerr As String, bezeichnungFrau As String) As List(Of Anrede)
      Return New List(Of Anrede)() From {
        New Anrede(bezeichnungHerr, AnredeEnum.Herr),
        New Anrede(bezeichnungFrau, AnredeEnum.Frau)
      }
    End Function

  End Class
End Namespace
