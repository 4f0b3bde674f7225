' Adds a Checked flag to a stored unit value, keeping the base class's handling of the number and
' the unit ID.
Namespace V4_2.Regelstrecke

    Public Class TechnischerWertMitCheckstate
        Inherits TechnischerWert

#Region "Constructors"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Builds a temporary base instance through FromDriveControl and copies its two fields, so
        ''' a source without a unit leaves EinheitenID at its default.
        ''' </summary>
        Public Sub New(quelle As DriveControl.Einheiten.TechnischerWert, checkedWert As Boolean)
            Dim te As TechnischerWert = TechnischerWert.FromDriveControl(quelle)
            Me.EinheitenID = te.EinheitenID
            Me.Wert = te.Wert
            Me.Checked = checkedWert
        End Sub

#End Region 'Constructors

#Region "Properties"

        Public Property Checked As Boolean

#End Region 'Properties

#Region "Conversion"

        ''' <summary>
        ''' Names the V4_1 counterpart that is used when upgrading.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.TechnischerWertMitCheckstate)
        End Function

#End Region 'Conversion

    End Class

End Namespace
