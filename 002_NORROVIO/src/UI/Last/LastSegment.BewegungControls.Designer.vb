Namespace UI.Last
Partial Class LastSegment
    Inherits NORROVIO.UI.Common.NorrovioForm

    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents HinweiseBewegungGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents HinweiseLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblBewStatus As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SegmentGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel7 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BewegungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblProfiltypBewegung As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZeitBewegungCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents ZeitBewegung_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents WegBewegungCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents WegBewegung_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents GeschwindigkeitBewegungCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents BewegungStartGeschwindigkeitHolenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents BewegungStartLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BewegungMaximumLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BewegungEndeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeschwindkeitStartBewegung_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents GeschwindigkeitMaxBewegung_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents GeschwindigkeitEndeBewegung_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents BewegungBeschleunigungCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents BewegungBeschleunigungBeschlLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BewegungBeschleunigungBremsenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BeschleunigungBewegungAbsolut_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents BeschleunigungBewegungUeberZeit_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents BremsenBewegungAbsolut_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents BremsenBewegungUeberZeit_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents RuckBewegungCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents lblStartRuck As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblEndRuck As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RuckStartProzentual_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents RuckStartAbsolut_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents RuckEndeProzentual_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents RuckEndeAbsolut_TechnischerWert As UI.Controls.TechnischerWert
End Class
End Namespace
