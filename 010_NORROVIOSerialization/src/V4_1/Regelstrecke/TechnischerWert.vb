Imports NORROVIO.DriveControl.Einheiten

Namespace V4_1.Regelstrecke
''' <summary>
''' A value and the ID of its unit. The measure is not stored; the reader supplies it.
''' </summary>
Public Class TechnischerWert
    Inherits EntityBase

    Public Property Wert As Double
    Public Property EinheitenID As Short

    Public Function ToDriveControl(maßID As Maß) As DriveControl.Einheiten.TechnischerWert
        Dim maßEintrag = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetMaß(maßID)
        Dim einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(maßEintrag, EinheitenID)
        Return New DriveControl.Einheiten.TechnischerWert(Wert, einheit, maßID)
    End Function

    Public Shared Function FromDriveControl(quelle As DriveControl.Einheiten.TechnischerWert) As TechnischerWert
        Dim t As New TechnischerWert With {.Wert = quelle.Wert}
        If quelle.Einheit IsNot Nothing Then t.EinheitenID = quelle.Einheit.EinheitenID
        Return t
    End Function

End Class

''' <summary>
''' A technical value with the state of its checkbox.
''' </summary>
Public Class TechnischerWertMitCheckstate
    Inherits TechnischerWert

    Public Property Checked As Boolean

End Class
End Namespace
