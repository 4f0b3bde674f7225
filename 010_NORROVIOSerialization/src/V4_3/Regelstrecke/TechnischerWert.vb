Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.LastTypen
Imports NORROVIO.DriveControl.Regelstrecke.Mission
Imports NORROVIO.DriveControl.Regelstrecke.Motor
Imports NORROVIO.DriveControl.Repositories

Namespace V4_3.Regelstrecke

    ''' <summary>
    ''' Stellt einen technischen Wert dar.
    ''' </summary>
    ''' <remarks>
    ''' This class is an exact copy of V4_2.TechnischerWert.
    ''' </remarks>
    ''' <seealso cref="NORROVIO.DriveControl.Einheiten.TechnischerWert" />
    Public Class TechnischerWert
        Inherits UpgradableEntity

        ''' <summary>
        ''' Wert eines technischen Wertes.
        ''' </summary>
        Public Property Wert As Double
        ''' <summary>
        ''' ID der Einheit eines technischen Wertes. 
        ''' </summary>
        Public Property EinheitenID As Short

        ''' <summary>
        ''' Erzeugt ein DriveControl.technischerWert aus Serialization.technischerWert.
        ''' </summary>
        Public Function ToDriveControl(maßID As NORROVIO.DriveControl.Einheiten.Maß) As DriveControl.Einheiten.TechnischerWert
            ' The unit is resolved relative to the dimension, so EinheitenID only has meaning
            ' together with maßID.
            Dim maßDaten As DriveControl.Entities.Maß = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetMaß(maßID)
            ' For the dimension with PhysikalischeGroessenID 22, a stored unit ID 2 is looked up
            ' as 1. This assignment changes this object, so a later save writes 1.
            If maßDaten.PhysikalischeGroessenID = 22 AndAlso EinheitenID = 2 Then
                EinheitenID = 1
            End If
            Dim einheitDriveControl As DriveControl.Entities.Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(maßDaten, EinheitenID)

            ' Wert passes through unchanged. Conversion into calculation units (ToKalkWert) is
            ' left to callers.
            Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(Wert, einheitDriveControl, maßID)
        End Function

        ''' <summary>
        ''' Erzeugt ein <see cref="NORROVIO.DriveControl.Einheiten.TechnischerWert" /> aus <see cref="NORROVIO.Serialization.V4_3.Regelstrecke.TechnischerWert" />.
        ''' </summary>
        Public Shared Function FromDriveControl(quellWert As DriveControl.Einheiten.TechnischerWert) As TechnischerWert
            Dim result As New TechnischerWert()
            result.FillFromDriveControl(quellWert)
            Return result
        End Function

        ''' <summary>
        ''' Füllt die Eigenschaften.
        ''' </summary>
        Protected Sub FillFromDriveControl(source As DriveControl.Einheiten.TechnischerWert)
            Wert = source.Wert
            ' Without a unit, EinheitenID keeps its previous value, which is 0 on a fresh
            ' instance.
            If source.Einheit IsNot Nothing Then
                EinheitenID = source.Einheit.EinheitenID
            End If
        End Sub

        ''' <summary>
        ''' Each class names its own 4.2 counterpart, so upgrades run per type.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.TechnischerWert)
        End Function
    End Class

    ''' <summary>
    ''' Stellt einen technischen Wert inkl. Checked-Status dar.
    ''' </summary>
    ''' <remarks>
    ''' This class is an exact copy of Serialization.TechnischerWertMitCheckstate.
    ''' </remarks>
    Public Class TechnischerWertMitCheckstate
        Inherits V4_3.Regelstrecke.TechnischerWert

        ''' <summary>
        ''' Checked Status.
        ''' </summary>
        Public Property Checked As Boolean
        ''' <summary>
        ''' Default Constructor. 
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Constructor with values of driveControl.technischerWert.
        ''' </summary>
        Public Sub New(quellWert As DriveControl.Einheiten.TechnischerWert, checkedStatus As Boolean)
            ' Reuses FromDriveControl so the value and unit are read the same way as in the base
            ' class. Checked is the only extra state.
            Dim result = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(quellWert)
            Me.EinheitenID = result.EinheitenID
            Me.Wert = result.Wert
            Me.Checked = checkedStatus
        End Sub

        ''' <summary>
        ''' Points to the 4.2 class with check state, not the plain TechnischerWert.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.TechnischerWertMitCheckstate)
        End Function
    End Class

End Namespace
