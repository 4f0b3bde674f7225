' Stores a number together with the ID of its unit. It turns that pair back into a DriveControl
' unit-bearing value by looking the unit up in the current unit repository.
Imports NORROVIO.DriveControl.Einheiten

Namespace V4_2.Regelstrecke

    Public Class TechnischerWert
        Inherits UpgradableEntity

#Region "Constructors"

        Public Sub New()
        End Sub

#End Region 'Constructors

#Region "Methods"

        ''' <summary>
        ''' The unit is resolved within the given measure, so the stored EinheitenID must belong to
        ''' that measure's units. The number itself is not converted here.
        ''' </summary>
        Public Function ToDriveControl(maßID As Maß) As DriveControl.Einheiten.TechnischerWert
            Dim maßEintrag = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetMaß(maßID)
            Dim einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(maßEintrag, EinheitenID)
            Return New DriveControl.Einheiten.TechnischerWert(Wert, einheit, maßID)
        End Function

        Public Shared Function FromDriveControl(quelle As DriveControl.Einheiten.TechnischerWert) _
            As TechnischerWert
            Dim te As New TechnischerWert
            te.FillFromDriveControl(quelle)
            Return te
        End Function

        ''' <summary>
        ''' When the source has no unit, EinheitenID keeps whatever value it held before, which for
        ''' a fresh instance is the type default.
        ''' </summary>
        Protected Sub FillFromDriveControl(source As DriveControl.Einheiten.TechnischerWert)
            Wert = source.Wert
            If source.Einheit IsNot Nothing Then EinheitenID = source.Einheit.EinheitenID
        End Sub

#End Region 'Methods

#Region "Properties"

        Public Property Wert As Double
        Public Property EinheitenID As Short

#End Region 'Properties

#Region "Conversion"

        ''' <summary>
        ''' Names the V4_1 type that this class upgrades from.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.TechnischerWert)
        End Function

#End Region 'Conversion

    End Class

End Namespace
