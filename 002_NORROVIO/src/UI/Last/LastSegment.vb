' Designer-side part of a form derived from NorrovioForm, declaring its two layout labels and the
' private state fields shared across the partial class.
Namespace UI.Last
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LastSegment
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods handle these labels' events through Handles clauses.
    ''' </summary>
    Friend WithEvents BewegungLayoutLabel As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents SegmentLayoutLabel As NORROVIO.UI.Controls.FormattableLabel

    Private _formInitialized As Boolean

    ''' <summary>
    ''' ReadOnly, so these flags and the entity below can only be assigned in a declaration or
    ''' constructor and then stay fixed for the form's lifetime.
    ''' </summary>
    Private ReadOnly _bewegungStartEndeReadOnly As Boolean
    Private ReadOnly _posInfosZeigen As Boolean

    ''' <summary>
    ''' Typed as Object, so any member access needs a cast.
    ''' </summary>
    Private ReadOnly _driveControlEntity As Object

    Private _chartSettings As NORROVIO.DriveControl.UI.Last.ChartSettings
    Private _chartMoveAllowed As Boolean

    Private _changeIntern As Boolean
    Private _status As String
    Private _segProfileType As NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp
    Private _bewBeschlRegel As NORROVIO.Load.Zeitverlauf.Beschleunigungsregel
    Private _editModus As NORROVIO.Lib.Last.EditModus
    Private _warnungWrongStartPos As String
    Private _warnungWrongEndPos As String
    Private _calcStatus As String

    Private _linearInputType As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType
    Private _xYChartTitle As String

End Class
End Namespace
