' Converts a raw value into its calculation value through a column description. The shared helpers
' look up a motor or Getriebe column by field name in the current TabellenspaltenRepository. The
' instance method then fetches the Einheit for that column's MassID and EinheitenID, wraps the
' value in a TechnischerWert and returns the Wert of ToKalkWert. The result therefore depends on
' both IDs being set on the stored column.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions

Namespace Entities
Public Class Tabellenspalte
    Public Shared Function GetMotorKalkWert(wert As Double, feldname As String) As Double
        Return Repositories.Repositories.Current.TabellenspaltenRepository.GetMotorTabellenSpalte(feldname).GetKalkWert(wert)
    End Function

    Public Shared Function GetGetriebeKalkWert(wert As Double, feldname As String) As Double
        Return Repositories.Repositories.Current.TabellenspaltenRepository.GetGetriebeTabellenSpalte(feldname).GetKalkWert(wert)
    End Function

    ''' <summary>
    ''' Private access is enough because only the shared helpers of this class call it, on the
    ''' column instance they looked up.
    ''' </summary>
    Private Function GetKalkWert(wert As Double) As Double
        Dim einheit As Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(MassID, EinheitenID)
        Return New TechnischerWert(wert, einheit, MassID).ToKalkWert().Wert
    End Function

    Public Property TabellenName As String

    Public Property FeldnameEntity As String
    Public Property FeldnameDB As String
    Public Property Seq As Short

    Public Property SpcCaption As String
    Public Property TechnCaption As String
    Public Property Ausblendbar As Boolean
    Public Property StandardAnzeige As Boolean
    Public Property MassID As Einheiten.Maß
    Public Property Breite As Short
    Public Property Typ As TabellenspaltenTyp
    Public Property FeldnameSprachtext As String

    Public Property Ausgewählt As Boolean

    'DB wert
    Public Property EinheitenID As Short


End Class
End Namespace
