Namespace UI.Controls
Partial Class Regelstrecke
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements IReagiereAufMeldungenControl, IRegelstrecke

    Friend WithEvents TechnischeDatenMotor_P As TechnischerWert
    Friend WithEvents TechnischeDatenMotor_dT As TechnischerWert

    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents GeometriedatenD60 As TechnischerWert
    Friend WithEvents GeometriedatenL60 As TechnischerWert
    Friend WithEvents GeometriedatenD61 As TechnischerWert
    Friend WithEvents GeometriedatenL61 As TechnischerWert
    Friend WithEvents GeometriedatenD65 As TechnischerWert
    Friend WithEvents GetriebeTableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents GetriebeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DoubleBufferedFlowLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
    Friend WithEvents GetriebeZurücksetzenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents PDFGetriebeButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents UmgebungsbedingungenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents GetriebetabelleÖffnenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents GetriebeFavoritRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents GetriebeBaureiheDropDown As UpDownComboBox
    Friend WithEvents GetriebeBaugrößeDropDown As UpDownComboBox
    Friend WithEvents GetriebeÜbersetzungDropDown As UpDownComboBox
    Friend WithEvents GetriebeItemsScrollablePanel As Telerik.WinControls.UI.RadScrollablePanel
    Friend WithEvents DoubleBufferedTableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DoubleBufferedTableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents GetriebeEigenschaftenVerdrehspiel As GetriebeEigenschaft
    Friend WithEvents GetriebeEigenschaftenSchmierung As GetriebeEigenschaft
    Friend WithEvents GetriebeEigenschaftenOberfläche As GetriebeEigenschaft
    Friend WithEvents GetriebeEigenschaftenAusführungAbtriebswelle As GetriebeEigenschaft
    Friend WithEvents GetriebeEigenschaftenAusführungAbtriebsflansch As GetriebeEigenschaft
    Friend WithEvents GetriebeEigenschaftenAntriebssystem As GetriebeEigenschaft
    Friend WithEvents GetriebeEigenschaftenDurchmesserSpannsystem As GetriebeEigenschaft
    Friend WithEvents GetriebeEigenschaftenAusführungAntrieb As GetriebeEigenschaft
    Friend WithEvents LastTableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents LastLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LastItemsScrollablePanel As Telerik.WinControls.UI.RadScrollablePanel
    Friend WithEvents LastdefinitionToggleButtons As LastdefinitionToggleButtons
    Friend WithEvents LastItemsTableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents GetriebeEigenschaftenPanel As Nova.WinForms.TelerikExt.Controls.CollapsiblePanel
    Friend WithEvents TechnischeDatenGetriebePanel As Nova.WinForms.TelerikExt.Controls.CollapsiblePanel
    Friend WithEvents DoubleBufferedTableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TechnischeDatenGetriebe_T2max As TechnischerWert
    Friend WithEvents TechnischeDatenGetriebe_n1D As TechnischerWert
    Friend WithEvents TechnischeDatenGetriebe_n1max As TechnischerWert
    Friend WithEvents TechnischeDatenGetriebe_J1 As TechnischerWert
    Friend WithEvents TechnischeDatenGetriebe_P As TechnischerWert
    Friend WithEvents TableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents SchrittmotorRadCollapsiblePanel As Nova.WinForms.TelerikExt.Controls.CollapsiblePanel
    Friend WithEvents GeometriedatenPanel As Nova.WinForms.TelerikExt.Controls.CollapsiblePanel
    Friend WithEvents TechnischeDatenMotorPanel As Nova.WinForms.TelerikExt.Controls.CollapsiblePanel
    Friend WithEvents GetriebeZubehoerTableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MotorSpannungUpDownDropDown As UpDownComboBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PDFLastButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents LastZurücksetzenButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
