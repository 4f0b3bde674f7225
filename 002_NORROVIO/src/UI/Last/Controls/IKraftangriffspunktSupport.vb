Namespace UI.Last.Controls
    ''' <summary>
    ''' Definiert Eigenschaften und Ereignisse, damit die funktionalität des Kraftangriffspunktes des Projektes in
    ''' Lastdarstellungselementen implementiert werden kann.
    ''' </summary>
    Public Interface IKraftangriffspunktSupport

    ''' <summary>
    ''' An implementing load control exposes the calculation value, the radial availability flag and
    ''' the image for the project's force application point.
    ''' </summary>
    Property AKalkWert As Double
    Property RadialerLastangriffspunktVerfuegbar As Boolean
    Property BildQuelle As System.Drawing.Image

    End Interface
End Namespace
