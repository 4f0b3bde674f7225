' Declares the controls of the MotorBearbeiten form: layout panels, a group box with text boxes
' for manufacturer, series, base type and special type, a tab control whose pages are split
' between servo-motor and stepper-motor data, two radio buttons with hint labels and pictures,
' save and cancel buttons, and extender components. Every field is declared WithEvents, so
' handlers elsewhere in the partial class can attach with Handles clauses. Reassigning a field
' moves those handlers to the new instance. Each field holds Nothing until it is assigned, so code
' that touches a control must run after the controls are set up.
Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits NORROVIO.UI.Common.NorrovioForm

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    ''' <summary>
    ''' This group box and the four text boxes are Protected, while the other fields are Friend.
    ''' Forms inheriting from MotorBearbeiten can therefore reach these five controls, and code in
    ''' the same assembly can reach all the others.
    ''' </summary>
    Protected WithEvents MontageartGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents HerstellerTitelLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents HerstellerTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents BaureiheTitelLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents BaureiheTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents GrundtypTitelLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents GrundtypTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents SpezialtypTitelLabel As Telerik.WinControls.UI.RadLabel
    ''' <summary>
    ''' The field is spelled SpezialtypTextbox with a lowercase b, unlike the other text boxes. Code
    ''' must match that exact name.
    ''' </summary>
    Protected WithEvents SpezialtypTextbox As Telerik.WinControls.UI.RadTextBox
    ''' <summary>
    ''' The tab control and its pages use the standard WinForms types rather than Telerik ones. Ten
    ''' TabPage fields are declared, and most are named as servo/stepper pairs.
    ''' </summary>
    Friend WithEvents MotorenTabControl As TabControl
    Friend WithEvents MotorartTabPage As TabPage
    Friend WithEvents NenndatenServomotorTabPage As TabPage
    Friend WithEvents NenndatenSchrittmotorTabPage As TabPage
    Friend WithEvents NennkennfeldServomotorTabPage As TabPage
    Friend WithEvents StartStoppKennfeldSchrittmotorTabPage As TabPage
    Friend WithEvents MaximalkennfeldServomotorTabPage As TabPage
    Friend WithEvents MaximalkennfeldSchrittmotorTabPage As TabPage
    Friend WithEvents TemperaturTabPage As TabPage
    Friend WithEvents AufstellhoeheTabPage As TabPage
    Friend WithEvents GeometrieTabPage As TabPage
    Friend WithEvents FlowLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
    Friend WithEvents SpeichernButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MotorauslegungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MotorauslegungHinweisLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ServoOderSchrittmotorLabel As Telerik.WinControls.UI.RadLabel
    ''' <summary>
    ''' One of these two radio buttons is named NenndatenauslegungRadRadioButton. References must
    ''' use that name as it stands.
    ''' </summary>
    Friend WithEvents KennlinienauslegungRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents NenndatenauslegungRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents MotorauslegungKennlinienHinweis1Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MotorauslegungNenndatenauslegungHinweis1Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MotorauslegungKennlinienHinweis2Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MotorauslegungKennlinienHinweis3Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MotorauslegungNenndatenauslegungHinweis2Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MotorauslegungKennlinienHinweis4Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MotorauslegungNenndatenauslegungHinweis3Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents KennlinienauslegungPictureBox As Common.NorrovioPictureBox
    Friend WithEvents NenndatenauslegungPictureBox As Common.NorrovioPictureBox
    ''' <summary>
    ''' Both extenders are component-level objects, not controls placed in a layout panel.
    ''' </summary>
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents TabPagesImageList As ImageList
    Friend WithEvents changeMonitorExtender As Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender
    Friend WithEvents MotorartMotorTypPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NenndatenServomotorAngebenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PictureBox1 As Common.NorrovioPictureBox
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel7 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NenndatenServomotorLabel As Telerik.WinControls.UI.RadLabel
    ''' <summary>
    ''' These two inputs use the project's own TechnischerWert control rather than a Telerik text
    ''' box.
    ''' </summary>
    Friend WithEvents Servomotor_TNenn_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_TMax_TechnischerWert As UI.Controls.TechnischerWert
End Class
End Namespace
