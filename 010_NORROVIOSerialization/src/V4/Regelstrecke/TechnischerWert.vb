' Stores a quantity as a Double plus a unit id, without its measure, and rebuilds the domain value
' by looking the unit up again. The subclass adds a checked flag and overrides ToV4_1, so the flag
' survives even when the value is held through the base type.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten

Namespace V4.Regelstrecke
Public Class TechnischerWert

    Public Sub New()

    End Sub

    Public Property Wert As Double
    Public Property EinheitenID As Short

    Public Overridable Function ToV4_1() As Serialization.V4_1.Regelstrecke.TechnischerWert
        Return New Serialization.V4_1.Regelstrecke.TechnischerWert With {.EinheitenID = EinheitenID, .Wert = Wert}
    End Function

    ''' <summary>
    ''' The measure is not stored, so the caller must pass the one used when writing, because the
    ''' unit id is looked up only among that measure's units.
    ''' </summary>
    Public Function ToDriveControl(maßID As Einheiten.Maß) As Einheiten.TechnischerWert
        Dim maßEintrag = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetMaß(maßID)
        Dim einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(maßEintrag, EinheitenID)
        Return New Einheiten.TechnischerWert(Wert, einheit, maßID)
    End Function

    Public Shared Function FromDriveControl(technischerWert As Einheiten.TechnischerWert) As TechnischerWert
        Dim t As New TechnischerWert
        t.Wert = technischerWert.Wert
        ' Without a unit, the id stays at the Short default.
        If technischerWert.Einheit IsNot Nothing Then t.EinheitenID = technischerWert.Einheit.EinheitenID
        Return t
    End Function

End Class

Public Class TechnischerWertMitCheckstate
    Inherits TechnischerWert
    Public Sub New()

    End Sub

    Public Sub New(technischerWert As Einheiten.TechnischerWert, checked As Boolean)
        ' The shared conversion returns a new base object, so its fields are copied onto this
        ' instance.
        Dim wertSerialisiert = FromDriveControl(technischerWert)
        Me.EinheitenID = wertSerialisiert.EinheitenID
        Me.Wert = wertSerialisiert.Wert
        Me.Checked = checked
    End Sub

    Public Property Checked As Boolean

    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.TechnischerWert
        Return New V4_1.Regelstrecke.TechnischerWertMitCheckstate With {.Checked = Checked, .EinheitenID = Me.EinheitenID, .Wert = Me.Wert}
    End Function
End Class
End Namespace
