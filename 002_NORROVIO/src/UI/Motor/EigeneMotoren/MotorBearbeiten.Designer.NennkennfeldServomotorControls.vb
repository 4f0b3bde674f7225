' Declares, as one part of the partial MotorBearbeiten form, the control fields for the
' Nennkennfeld sections for servo and stepper motors: layout panels, a chart, labels, a picture
' box, a group box and two series of TechnischerWert inputs. Only declarations are here; nothing
' in this part creates, places or fills the controls. Because each field is WithEvents, a handler
' elsewhere in the class with a Handles clause is bound to whatever control is assigned to the
' field.
Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits Common.NorrovioForm

    Friend WithEvents TableLayoutPanel17 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    ''' <summary>
    ''' Being WithEvents, assigning a different chart instance here moves every Handles-bound
    ''' handler from the old control to the new one.
    ''' </summary>
    Friend WithEvents NennkennfeldServomotorXyChartNETCtl As XYChartNet.XYChartNETCtl
    Friend WithEvents TableLayoutPanel18 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NennkennfeldServomotorNennkennfeldLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NennkennfeldServomotorDrehzahlLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NennkennfeldServomotorDrehmomentLabel As Telerik.WinControls.UI.RadLabel

    'Kennfeldpunkte
    Friend WithEvents Cont0n_TechnischerWert As Controls.TechnischerWert
    ''' <summary>
    ''' Together with Cont0n above, the n-suffixed fields form ten controls numbered 0 through 9
    ''' with no gap.
    ''' </summary>
    Friend WithEvents Cont1n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont2n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont3n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont4n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont5n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont6n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont7n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont8n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont9n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents WicklungstemperaturdifferenzLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Wicklungstemperaturdifferenz_TechnischerWert As Controls.TechnischerWert
    ''' <summary>
    ''' The T-suffixed fields repeat the same 0 through 9 numbering as the n-suffixed series.
    ''' </summary>
    Friend WithEvents Cont0T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont1T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont2T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont3T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont4T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont5T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont6T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont7T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont8T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Cont9T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel19 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel20 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    ''' <summary>
    ''' The fields from here on name stepper-motor (Schrittmotor) content, separate from the
    ''' servo-motor fields above.
    ''' </summary>
    Friend WithEvents NennkennfeldSchrittmotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NennkennfeldSchrittmotorHinweisLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PictureBox4 As Common.NorrovioPictureBox
    Friend WithEvents RadGroupBox5 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel21 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    ''' <summary>
    ''' This label is the last control field in this part of the class.
    ''' </summary>
    Friend WithEvents NennkennfeldSchrittmotorNenneigenschaftenLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
