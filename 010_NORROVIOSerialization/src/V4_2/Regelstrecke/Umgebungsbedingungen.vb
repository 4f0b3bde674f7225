' Carries ambient conditions between the DriveControl model and this serialized form: three
' temperatures and one length, each stored as a value plus a unit. The constructor that takes a
' model object fills all four properties, and ToDriveControl rebuilds the model from them. On the
' way in, each raw model number is tagged with its measure through ToTechnischerWert, passed
' through ToKalkWert and then stored. On the way out, each stored value is resolved with its saved
' unit, passed through ToKalkWert again and reduced to its number.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen

Namespace V4_2.Regelstrecke
    Public Class Umgebungsbedingungen
        Inherits UpgradableEntity(Of V4_1.Regelstrecke.Umgebungsbedingungen)

#Region "Constructors"

        Public Sub New()
        End Sub


        ''' <summary>
        ''' Delegates to FromDriveControl. The source must not be Nothing, because its members are
        ''' read directly.
        ''' </summary>
        Public Sub New(umgebungsbedingungenDriveControl As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
            FromDriveControl(umgebungsbedingungenDriveControl)
        End Sub

#End Region 'Constructors

#Region "Properties"

        ''' <summary>
        ''' The temperature properties are resolved under Maß.Temperatur and Aufstellhöhe under
        ''' Maß.Länge, so their stored unit IDs must fit those measures.
        ''' </summary>
        Public Property TemperaturUmgebung As TechnischerWert

        Public Property TemperaturGetriebe As TechnischerWert

        Public Property GetriebeStarttemperatur As TechnischerWert

        Public Property Aufstellhöhe As TechnischerWert

#End Region 'Properties

#Region "Methods"

        ''' <summary>
        ''' All four properties must be set. ToKalkWert runs after the unit lookup, so the model
        ''' receives the result of that call rather than the number in its saved unit.
        ''' </summary>
        Public Function ToDriveControl() As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
            Return New DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen() With {
                .TemperaturUmgebung = TemperaturUmgebung.ToDriveControl(Maß.Temperatur).ToKalkWert.Wert,
                .TemperaturGetriebe = TemperaturGetriebe.ToDriveControl(Maß.Temperatur).ToKalkWert.Wert,
                .GetriebeStarttemperatur = GetriebeStarttemperatur.ToDriveControl(Maß.Temperatur).ToKalkWert.Wert,
                .Aufstellhöhe = Aufstellhöhe.ToDriveControl(Maß.Länge).ToKalkWert.Wert
            }
        End Function

        ''' <summary>
        ''' Each model number is tagged with its measure before conversion. Without that tag, the
        ''' unit lookup and ToKalkWert would have no measure to work within.
        ''' </summary>
        Private Sub FromDriveControl(quelle As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
            TemperaturUmgebung = TechnischerWert.FromDriveControl(quelle.TemperaturUmgebung.ToTechnischerWert(Maß.Temperatur).ToKalkWert)
            TemperaturGetriebe = TechnischerWert.FromDriveControl(quelle.TemperaturGetriebe.ToTechnischerWert(Maß.Temperatur).ToKalkWert)
            GetriebeStarttemperatur = TechnischerWert.FromDriveControl(quelle.GetriebeStarttemperatur.ToTechnischerWert(Maß.Temperatur).ToKalkWert)
            Aufstellhöhe = TechnischerWert.FromDriveControl(quelle.Aufstellhöhe.ToTechnischerWert(Maß.Länge).ToKalkWert)
        End Sub

#End Region 'Methods

    End Class
End Namespace
