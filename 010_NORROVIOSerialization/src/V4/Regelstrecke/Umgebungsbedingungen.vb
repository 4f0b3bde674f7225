' Carries the ambient conditions: three temperatures read with the Temperatur measure and the
' installation altitude read with Länge. Both writing from the domain and reading back pass each
' value through ToKalkWert before its Double is used. ToV4_1 copies values and unit ids unchanged.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports DC = NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4.Regelstrecke
Public Class Umgebungsbedingungen

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Fills all four properties from the domain object through the private FromDriveControl.
    ''' </summary>
    Public Sub New(umgebungsbedingungenDriveControl As DC.Umgebungsbedingungen)
        FromDriveControl(umgebungsbedingungenDriveControl)
    End Sub

    Public Property TemperaturUmgebung As TechnischerWert
    Public Property TemperaturGetriebe As TechnischerWert
    Public Property GetriebeStarttemperatur As TechnischerWert
    Public Property Aufstellhöhe As TechnischerWert

    ''' <summary>
    ''' Every property must be set, because each one is resolved through its unit id, passed through
    ''' ToKalkWert and unwrapped to a Double.
    ''' </summary>
    Public Function ToDriveControl() As DC.Umgebungsbedingungen
        Return New DC.Umgebungsbedingungen With {
            .TemperaturUmgebung = TemperaturUmgebung.ToDriveControl(Maß.Temperatur).ToKalkWert().Wert,
            .TemperaturGetriebe = TemperaturGetriebe.ToDriveControl(Maß.Temperatur).ToKalkWert().Wert,
            .GetriebeStarttemperatur = GetriebeStarttemperatur.ToDriveControl(Maß.Temperatur).ToKalkWert().Wert,
            .Aufstellhöhe = Aufstellhöhe.ToDriveControl(Maß.Länge).ToKalkWert().Wert
        }
    End Function

    Private Sub FromDriveControl(umgebungsbedingungen As DC.Umgebungsbedingungen)
        ' The domain Double is wrapped for its measure and then run through ToKalkWert, so the
        ' file stores that result together with its unit id.
        Me.TemperaturUmgebung = TechnischerWert.FromDriveControl(umgebungsbedingungen.TemperaturUmgebung.ToTechnischerWert(Einheiten.Maß.Temperatur).ToKalkWert)
        Me.TemperaturGetriebe = TechnischerWert.FromDriveControl(umgebungsbedingungen.TemperaturGetriebe.ToTechnischerWert(Einheiten.Maß.Temperatur).ToKalkWert)
        Me.GetriebeStarttemperatur = TechnischerWert.FromDriveControl(umgebungsbedingungen.GetriebeStarttemperatur.ToTechnischerWert(Einheiten.Maß.Temperatur).ToKalkWert)
        Me.Aufstellhöhe = TechnischerWert.FromDriveControl(umgebungsbedingungen.Aufstellhöhe.ToTechnischerWert(Einheiten.Maß.Länge).ToKalkWert)
    End Sub

    Public Function ToV4_1() As V4_1.Regelstrecke.Umgebungsbedingungen
        Return New V4_1.Regelstrecke.Umgebungsbedingungen With {.TemperaturGetriebe = Me.TemperaturGetriebe.ToV4_1,
            .TemperaturUmgebung = Me.TemperaturUmgebung.ToV4_1,
            .Aufstellhöhe = Me.Aufstellhöhe.ToV4_1,
            .GetriebeStarttemperatur = Me.GetriebeStarttemperatur.ToV4_1
        }
    End Function

End Class
End Namespace
