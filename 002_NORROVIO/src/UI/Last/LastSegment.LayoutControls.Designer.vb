Namespace UI.Last
Partial Class LastSegment
    Inherits NORROVIO.UI.Common.NorrovioForm

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents ChangeMonitorExtender As Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents tstMain As ToolStrip
    Friend WithEvents tsbCrosshair As ToolStripButton
    Friend WithEvents tsbDeltaCross As ToolStripButton
    Friend WithEvents tsbZoomIn As ToolStripButton
    Friend WithEvents tsbZoomOut As ToolStripButton
    Friend WithEvents tsbMove As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents tsbSettings As ToolStripButton
    Friend WithEvents ZeitintervallNameTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents XYChart As XYChartNet.XYChartNETCtl
    Friend WithEvents LastSegmentRadPageView As Telerik.WinControls.UI.RadPageView
    Friend WithEvents SegmentprofilRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents BewegungsprofilRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents ZusätzlicheDatenSegmentRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents fraBewZD As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents PositionshinweiseRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents StatusGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents HinweiseTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblStatus As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents fraBewegung As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents ZusatzdatenSegmentGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents ZusaetzlicheDaten1TableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents lblSegConst As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblSegZDAnfang As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblSegZDEnde As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZusatzdatenBewegungGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents ZusaetzlicheDaten2TableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents lblConst As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPhase1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPhase2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPhase3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPhase4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel10 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents lblHPosStart As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblHPosMinMax As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblHBewRichtung As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblHMaxWeg As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SchubkurbelAusgangsposition_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SchubkurbelPosMin_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SchubkurbelBewegungsrichtungPositivRadioButton As RadioButton
    Friend WithEvents SchubkurbelMaxWeg_TechnischerWeg As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SchubkurbelPosMax_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SchubkurbelBewegungsrichtungNegativRadioButton As RadioButton
    Friend WithEvents TableLayoutPanel12 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents PruefenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents UebernehmenButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
