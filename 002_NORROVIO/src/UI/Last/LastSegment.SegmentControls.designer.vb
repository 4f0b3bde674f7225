Namespace UI.Last
Partial Class LastSegment
    Inherits NORROVIO.UI.Common.NorrovioForm

    Protected WithEvents BeschleunigungsregelBewegungDropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents BewegungZusDauerEndgeschwLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents KonstanteGeschwindigkeitBewegung_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel13 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BeschleunigungBewegungUeberZeitRadioButton As RadioButton
    Friend WithEvents BeschleunigungBewegungAbsolutRadioButton As RadioButton
    Friend WithEvents TableLayoutPanel14 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents RuckAbsolutBewegungRadioButton As RadioButton
    Friend WithEvents RuckProzentualBewegungRadioButton As RadioButton
    Friend WithEvents BewegungPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents SegmentTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblProfiltypSegment As Telerik.WinControls.UI.RadLabel
    Protected WithEvents ProfiltypSegmentDropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents SegmentZeitCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents SegmentZeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SegmentWegCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents SegmentWeg_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SegmentGeschwindigkeitCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents SegmentStartLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SegmentEndeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SegmentStartGeschwindigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SegmentEndGeschwindigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SegmentBeschleunigungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SegmentBeschlMax_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SegmentRuckCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents SegmentRuckProzentual_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitRadioButton
    Friend WithEvents SegmentRuckAbsolut_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitRadioButton
    Friend WithEvents SegmentStartGeschwindkeitHolenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SegmentPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents SegmentRuckMax_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BeschleunigungstypTableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents SegmentBeschleunigungEndeRadioButton As RadioButton
    Friend WithEvents SegmentBeschleunigungStartRadioButton As RadioButton
    Friend WithEvents SegmentBeschleunigungCheckBox As Telerik.WinControls.UI.RadCheckBox
End Class
End Namespace
