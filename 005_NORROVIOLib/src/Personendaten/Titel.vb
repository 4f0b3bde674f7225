' Pairs a caller-supplied display label with a TitelEnum value stored as an integer ID.
' GetComboListe returns three entries, KeinTitel with the label passed as bezeichnungBitteWählen
' first, then Dr and Prof.
Namespace Personendaten
  Public Class Titel

    Public Sub New(bezeichnung As String, titel As TitelEnum)
      Me.Bezeichnung = bezeichnung
      ID = CInt(titel)
    End Sub

    Public Property Bezeichnung As String

    Public Property ID As Integer

    Public Shared Function GetComboListe(bezeichnungBitteWählen As String, bezeichnungDr As String, bezeichnungProf As String) As List(Of Titel)
      Return New List(Of Titel)() From {
        New Titel(bezeichnungBitteWählen, TitelEnum.KeinTitel),
        New Titel(bezeichnungDr, TitelEnum.Dr),
        New Titel(bezeichnungProf, TitelEnum.Prof)
      }
    End Function

  End Class
End Namespace
