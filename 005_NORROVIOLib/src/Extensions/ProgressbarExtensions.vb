' Paints the first indicator of a Telerik progress bar element with four back colors derived from
' one base color.
Imports NORROVIO.Lib.Color
Imports Telerik.WinControls.UI

Namespace Extensions
Public Module ProgressBarExtensions
    Public Sub SetBarBackColor(progressbarElement As RadProgressBarElement, color As System.Drawing.Color)
        ' The first two stops are the base color passed through ChangeColorBrightness with factors
        ' 0.3 and 0.2, and the last two stops take the base color unchanged.
        CType(progressbarElement.IndicatorElement1, Telerik.WinControls.VisualElement).BackColor =
            NORROVIOColors.ChangeColorBrightness(color, 0.3F)
        CType(progressbarElement.IndicatorElement1, Telerik.WinControls.UI.LightVisualElement).BackColor2 =
            NORROVIOColors.ChangeColorBrightness(color, 0.2F)
        CType(progressbarElement.IndicatorElement1, Telerik.WinControls.UI.LightVisualElement).BackColor3 =
            color
        CType(progressbarElement.IndicatorElement1, Telerik.WinControls.UI.LightVisualElement).BackColor4 =
            color
    End Sub
End Module
End Namespace
