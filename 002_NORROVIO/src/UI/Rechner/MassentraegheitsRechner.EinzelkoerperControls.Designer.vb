Namespace UI.Rechner
    Partial Class MassentraegheitsRechner
        Inherits Common.NorrovioForm

        Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents FlowLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
        Friend WithEvents EinzelKoerperLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
        Friend WithEvents NeuesSystemRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents SystemOeffnenRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents SystemSpeichernRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Protected WithEvents KoerperFormenDropDown As Telerik.WinControls.UI.RadDropDownList
        Friend WithEvents KoerperFormPictureBox As Common.NorrovioPictureBox
        Friend WithEvents FlowLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
        Protected WithEvents KoerperAddierenSubtrahierenFormattableLabel As UI.Controls.FormattableLabel
        Friend WithEvents KoerperAddierenRadioButton As Telerik.WinControls.UI.RadRadioButton
        Friend WithEvents KoerperSubtrahierenRadioButton As Telerik.WinControls.UI.RadRadioButton
        Friend WithEvents AbweichenderStartpunktGesamtTechnischerWert As UI.Controls.TechnischerWert
        Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents BeschreibungTextBox As Telerik.WinControls.UI.RadTextBox
        Protected WithEvents BeschreibungFormattableLabel As UI.Controls.FormattableLabel
        Friend WithEvents TableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents AchsenAbstandTechnischerWert As UI.Controls.TechnischerWert
        Friend WithEvents TableLayoutPanel7 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Protected WithEvents MaterialFormattableLabel As UI.Controls.FormattableLabel
        Protected WithEvents MaterialDropDown As Telerik.WinControls.UI.RadDropDownList
        Friend WithEvents DichteTechnischerWert As UI.Controls.TechnischerWert
        Friend WithEvents MasseTechnischerWert As UI.Controls.TechnischerWert
        Friend WithEvents TraegheitTechnischerWert As UI.Controls.TechnischerWert
        Friend WithEvents FlowLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
        Friend WithEvents KoerperHinzufuegenButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents KoerperUeberschreibenButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents KoerperLoeschenButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents AlleLoeschenButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents TableLayoutPanel8 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents WinkelverteilungPictureBox As Common.NorrovioPictureBox
        Friend WithEvents TableLayoutPanel9 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Protected WithEvents AnzahlFormattableLabel As UI.Controls.FormattableLabel
        Friend WithEvents AnzahlRadSpinEditor As Telerik.WinControls.UI.RadSpinEditor
        Friend WithEvents WinkelVerteilungGroupBox As Telerik.WinControls.UI.RadGroupBox
        Friend WithEvents VerteilungGleichmaessigUeber360RadioButton As Telerik.WinControls.UI.RadRadioButton
        Friend WithEvents VerteilungAufEinenPunktRadioButton As Telerik.WinControls.UI.RadRadioButton
        Friend WithEvents VerteilungWinkelverteilungRadioButton As Telerik.WinControls.UI.RadRadioButton
        Friend WithEvents StartWinkelTechnischerWert As UI.Controls.TechnischerWert
    End Class
End Namespace
