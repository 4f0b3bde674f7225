' Declares the controls that the motor editing form uses for temperature and geometry input. One
' group holds a chart and a table of ambient temperatures and load factors. Further panels hold
' dimension images, flange type choices, voltage type lists and shaft, centring collar and bolt
' circle values. Every field is declared WithEvents, so Handles clauses on these names follow
' whichever control a field currently holds, and assigning a new control to a field moves those
' handlers to it.
Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits NORROVIO.UI.Common.NorrovioForm

    ''' <summary>
    ''' Carries the index 4 of the altitude load factor series and is declared apart from the
    ''' temperature fields that follow.
    ''' </summary>
    Friend WithEvents AufstellhoeheLastfaktor_4_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

    Friend WithEvents RadGroupBox9 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel32 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TemperaturXyChartNETCtl As XYChartNet.XYChartNETCtl
    Friend WithEvents TableLayoutPanel33 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TemperaturKorrekturUmgebungstempererturLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TemperaturUTempLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TemperaturLastfaktorLabel As Telerik.WinControls.UI.RadLabel
    ''' <summary>
    ''' Ambient temperatures and temperature load factors are declared as five indexed fields each,
    ''' numbered 0 to 4, so a different number of points needs matching fields of both kinds.
    ''' </summary>
    Friend WithEvents Umgebungstemperatur0_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TemperaturLastfaktor0_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Umgebungstemperatur1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Umgebungstemperatur2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Umgebungstemperatur3_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Umgebungstemperatur4_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TemperaturLastfaktor1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TemperaturLastfaktor2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TemperaturLastfaktor3_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TemperaturLastfaktor4_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel38 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel39 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AbmessungenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PictureBox17 As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel40 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    ''' <summary>
    ''' The two radio buttons are the flange type choices B5 and B14.
    ''' </summary>
    Friend WithEvents FlanschtypB5RadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents FlanschtypB14RadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents PictureBox19 As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents PictureBox11 As NORROVIO.UI.Common.NorrovioPictureBox
    ''' <summary>
    ''' Servo motors and stepper motors each get their own voltage type list.
    ''' </summary>
    Friend WithEvents SpannungstypServomotorRadDropDownList As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents SpannungstypSchrittmotorRadDropDownList As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TableLayoutPanel41 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    ''' <summary>
    ''' These geometry values use TechnischerWertMitInfoButton, unlike the TechnischerWert fields
    ''' used for the temperature table.
    ''' </summary>
    Friend WithEvents DLochkreis_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitInfoButton
    Friend WithEvents Zentrierbundansatz_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitInfoButton
    Friend WithEvents NutzbareMotorwellenlaenge_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitInfoButton
    Friend WithEvents DMotorwelle_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitInfoButton
    Friend WithEvents DZentrierbund_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitInfoButton
    ''' <summary>
    ''' This list is Protected, so forms derived from this one can reach it and handle its events,
    ''' while the info button beside it is Private and reachable only within this class.
    ''' </summary>
    Protected WithEvents GewindeMotorMontageRadDropDownList As Telerik.WinControls.UI.RadDropDownList
    Private WithEvents GewindeMotorMontageInfoRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Zentrierbundlaenge_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitInfoButton
    Friend WithEvents Motorwellenlaenge_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitInfoButton
End Class
End Namespace
