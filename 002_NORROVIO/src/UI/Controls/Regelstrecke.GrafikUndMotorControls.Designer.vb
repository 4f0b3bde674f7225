Namespace UI.Controls
Partial Class Regelstrecke
    Inherits Common.NorrovioControl


    Friend WithEvents HintergrundPictureBox As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents VerbindungselementGetriebeLastPictureBox As Common.NorrovioPictureBox
    Protected WithEvents Messuhr5 As Common.NorrovioPictureBox
    Friend WithEvents MotorPictureBox As Common.NorrovioPictureBox
    Protected WithEvents Messuhr4 As Common.NorrovioPictureBox
    Protected WithEvents Messuhr3 As Common.NorrovioPictureBox
    Friend WithEvents GetriebePictureBox As Common.NorrovioPictureBox
    Protected WithEvents Messuhr2 As Common.NorrovioPictureBox
    Protected WithEvents Messuhr1 As Common.NorrovioPictureBox
    Protected WithEvents Messuhr0 As Common.NorrovioPictureBox
    Friend WithEvents LastPictureBox As Common.NorrovioPictureBox
    Friend WithEvents VerbindungselementMotorGetriebePictureBox As Common.NorrovioPictureBox
    Friend WithEvents ControlsTableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MotorGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents GetriebeGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents LastGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents MotorZurücksetzenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents MotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MotorFavoritRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents MotorentabelleÖffnenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents PDFMotorButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents NorrovioTheme As Common.NorrovioTheme
    Friend WithEvents MotorTableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
    Friend WithEvents MotorHerstellerDropDown As UpDownComboBox
    Friend WithEvents MotorBaureiheDropDown As UpDownComboBox
    Friend WithEvents MotorGrundtypDropDown As UpDownComboBox
    Friend WithEvents MotorSpezialtypDropDown As UpDownComboBox
    Friend WithEvents ScreenTipExtender As ScreenTipExtender
    Friend WithEvents RadScrollablePanel1 As Telerik.WinControls.UI.RadScrollablePanel
    Friend WithEvents SchrittzahlUpDownComboBox As UpDownComboBox
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TechnischeDatenMotor_TN As TechnischerWert
    Friend WithEvents TechnischeDatenMotor_Tmax As TechnischerWert
    Friend WithEvents TechnischeDatenMotor_nN As TechnischerWert
    Friend WithEvents TechnischeDatenMotor_nmax As TechnischerWert
    Friend WithEvents TechnischeDatenMotor_J As TechnischerWert

End Class
End Namespace
