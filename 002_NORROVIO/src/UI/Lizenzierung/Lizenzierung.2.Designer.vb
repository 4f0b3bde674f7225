Namespace UI.Lizenzierung
Partial Class Lizenzierung
    Inherits NORROVIO.UI.Common.NorrovioForm

    Friend WithEvents TableLayoutPanel1 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents SpracheTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents SpracheDropDown As Global.Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents NORROVIOLogoPictureBox As Global.NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents RadSeparator1 As Global.Telerik.WinControls.UI.RadSeparator
    Friend WithEvents RadGroupBox1 As Global.Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel5 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents StatusTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel6 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ErneutButton As Global.Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox2 As Global.Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel7 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Protected WithEvents FirmaTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Friend WithEvents FirmaTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents NachnameTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents AnredeDropDown As Global.Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents AnredeTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents TitelTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents TitelDropDown As Global.Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents VornameTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents VornameTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Protected WithEvents NachnameTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Friend WithEvents PersönlicheDatenTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel9 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents StraßeTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents PLZTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents OrtTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents LandTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents PLZTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Protected WithEvents StraßeTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Protected WithEvents OrtTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Protected WithEvents LandDropDown As Global.Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TableLayoutPanel10 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Protected WithEvents TelefonTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Friend WithEvents TelefonTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents FaxTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents FaxTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Friend WithEvents FunktionTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents FunktionTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Friend WithEvents BrancheTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents BrancheDropDown As Global.Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TableLayoutPanel11 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Protected WithEvents EMailTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Friend WithEvents EMailTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Friend WithEvents EMailWiederholenTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents EMailWiederholenTextBox As Global.Telerik.WinControls.UI.RadTextBox
    Friend WithEvents KommunikationsspracheTitelLabel As Global.Telerik.WinControls.UI.RadLabel
    Protected WithEvents KommunikationsspracheDropDown As Global.Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TableLayoutPanel3 As Global.Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As Global.Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
    Friend WithEvents SchließenButton As Global.Telerik.WinControls.UI.RadButton
    Friend WithEvents RegistrierenButton As Global.Telerik.WinControls.UI.RadButton
    Friend WithEvents OfflineAktivierungButton As Global.Telerik.WinControls.UI.RadButton
    Public WithEvents Ladekringel As Global.Telerik.WinControls.UI.RadWaitingBar
    Friend WithEvents DotsRingWaitingBarIndicatorElement1 As Global.Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement
    Friend WithEvents StatusWorker As System.ComponentModel.BackgroundWorker
End Class
End Namespace
