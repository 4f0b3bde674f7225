Namespace Csv

  ''' <summary>
  ''' The decimal separators a CSV export offers, and the field separator that goes with each.
  ''' </summary>
  Public Class Dezimaltrennzeichen

    Public Shared Function GetMöglicheTrennzeichen() As String()
      Return {",", "."}
    End Function

    ''' <summary>
    ''' A decimal comma needs ";" between fields, any other decimal mark ",".
    ''' </summary>
    Public Shared Function GetCsvSeparator(dezimaltrennzeichen As Char) As Char
      Return If(dezimaltrennzeichen = ","c, ";"c, ","c)
    End Function

  End Class

End Namespace
