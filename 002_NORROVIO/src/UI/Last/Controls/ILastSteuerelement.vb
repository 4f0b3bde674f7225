Imports NORROVIO.UI.Controls

Namespace UI.Last.Controls
    ''' <summary>
    ''' A control of the load input: it is told the design's gearbox, motor, ambient conditions and
    ''' last calculation, reports its changes, names the results it highlights and the load cases
    ''' and applications it is shown for (ControlExtensions.FindAllLastControls).
    ''' </summary>
    Public Interface ILastSteuerelement
        Inherits IContainerInformation

        Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs)

        Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs

        ''' <summary>
        ''' The fields to highlight while a calculation result is hovered, by result key.
        ''' </summary>
        ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))

        ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation)
        ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
    End Interface
End Namespace
