' Declares, for one part of the MotorBearbeiten form, the controls behind a set of servo-motor
' value inputs and a stepper-motor section with labels, a picture, a chart and ten frequency
' inputs. Each control is a Friend WithEvents field, so code anywhere in the assembly can reach
' it, and handlers bound with Handles clauses follow whichever instance the field holds. The
' fields start as Nothing and hold controls only once something assigns them.
Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
	Inherits NORROVIO.UI.Common.NorrovioForm

    ''' <summary>
    ''' Servo inputs are named by an index and the letter n or T, so each index from 5 to 9 has two
    ''' TechnischerWert inputs side by side.
    ''' </summary>
    Friend WithEvents Servomotor_Max4T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max5n_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max5T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max6n_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max6T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max7n_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max7T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max8n_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max8T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max9n_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Servomotor_Max9T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    ''' <summary>
    ''' Four table layout panels here use the double-buffered Telerik variant rather than the
    ''' standard WinForms panel.
    ''' </summary>
    Friend WithEvents TableLayoutPanel26 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel27 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MaximalkennfeldSchrittmotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaximalkennfeldSchrittmotorHinweisLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PictureBox8 As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents RadGroupBox8 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel28 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    ''' <summary>
    ''' This chart control comes from the XYChartNet library rather than Telerik, so its members and
    ''' events follow that library.
    ''' </summary>
    Friend WithEvents MaximalkennfeldSchrittmotorXyChartNETCtl As XYChartNet.XYChartNETCtl
    Friend WithEvents TableLayoutPanel29 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MaximalkennfeldSchrittmotorMaximalkennfeldLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaximalkennfeldSchrittmotorFrequenzLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaximalkennfeldSchrittmotorDrehmomentLabel As Telerik.WinControls.UI.RadLabel
    ''' <summary>
    ''' Stepper inputs run through ten consecutive indices, 0 to 9, each with the suffix f;
    ''' assigning a new TechnischerWert to one of these fields moves its Handles-bound handlers to
    ''' that instance.
    ''' </summary>
    Friend WithEvents Schrittmotor_Max0f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max1f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max2f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max3f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max4f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max5f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max6f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max7f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max8f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Schrittmotor_Max9f_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

End Class
End Namespace
