' Serializes ambient conditions as four values: three temperatures and the installation height,
' each stored as a TechnischerWert. The constructor that takes a DriveControl object fills these
' through FromDriveControl. Each plain number is wrapped as a TechnischerWert of its measure,
' reduced with ToKalkWert, and its value and unit ID are stored. ToDriveControl goes the other
' way: it resolves each stored unit, reduces the result with ToKalkWert and hands DriveControl the
' bare number. Temperatures use Maß.Temperatur and the height uses Maß.Länge in both directions.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen

Namespace V4_3.Regelstrecke

    ''' <summary>
    ''' Beinhaltet die Details zu Umgebungsbedingungen der Regelstrecke (z.B. Höhe-Aufstellung)
    ''' </summary>
    ''' <remarks>
    ''' This class is an exact copy of V4_2.Umgebungsbedingungen.
    ''' </remarks>
    ''' <seealso cref="NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen" />
    Public Class Umgebungsbedingungen
        Inherits UpgradableEntity(Of NORROVIO.Serialization.V4_2.Regelstrecke.Umgebungsbedingungen)
        ''' <summary>
        ''' Konstruktor.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' A Nothing argument fails with NullReferenceException on the first property read in
        ''' FromDriveControl.
        ''' </summary>
        Public Sub New(umgebungsbedingungenDriveControl As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
            FromDriveControl(umgebungsbedingungenDriveControl)
        End Sub
        ''' <summary>
        ''' Temperatur Umgebung.
        ''' </summary>
        Public Property TemperaturUmgebung As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        ''' <summary>
        ''' Temperatur Getriebe.
        ''' </summary>
        Public Property TemperaturGetriebe As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        ''' <summary>
        ''' Getriebe Starttemperatur.
        ''' </summary>
        Public Property GetriebeStarttemperatur As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert
        ''' <summary>
        ''' Aufstellhöhe.
        ''' </summary>
        Public Property Aufstellhöhe As NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert

        ''' <summary>
        ''' Erstellt ein umgebungsbedingungen aus Eigenschaften.
        ''' </summary>
        Public Function ToDriveControl() As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
            ' All four properties must have been assigned first. An instance made with the
            ' parameterless constructor and left unfilled throws here.
            Return New DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen With {
                .TemperaturUmgebung = TemperaturUmgebung.ToDriveControl(DriveControl.Einheiten.Maß.Temperatur).ToKalkWert().Wert,
                .TemperaturGetriebe = TemperaturGetriebe.ToDriveControl(DriveControl.Einheiten.Maß.Temperatur).ToKalkWert().Wert,
                .GetriebeStarttemperatur = GetriebeStarttemperatur.ToDriveControl(DriveControl.Einheiten.Maß.Temperatur).ToKalkWert().Wert,
                .Aufstellhöhe = Aufstellhöhe.ToDriveControl(DriveControl.Einheiten.Maß.Länge).ToKalkWert().Wert
            }
        End Function
        ''' <summary>
        ''' Füllt Werte aus driveControl.regelstrecke.umgebungsedingungen.Umgebungsbedingungen.
        ''' </summary>
        Private Sub FromDriveControl(quelle As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
            ' The stored Wert and unit ID come from the ToKalkWert result, not directly from the
            ' wrapped source number.
            TemperaturUmgebung = NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert.FromDriveControl(quelle.TemperaturUmgebung.ToTechnischerWert(DriveControl.Einheiten.Maß.Temperatur).ToKalkWert())
            TemperaturGetriebe = NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert.FromDriveControl(quelle.TemperaturGetriebe.ToTechnischerWert(DriveControl.Einheiten.Maß.Temperatur).ToKalkWert())
            GetriebeStarttemperatur = NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert.FromDriveControl(quelle.GetriebeStarttemperatur.ToTechnischerWert(DriveControl.Einheiten.Maß.Temperatur).ToKalkWert())
            ' Height is the only value handled as a length here; the other three are temperatures,
            ' and ToDriveControl uses the same measures.
            Aufstellhöhe = NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert.FromDriveControl(quelle.Aufstellhöhe.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToKalkWert())
        End Sub

    End Class
End Namespace
