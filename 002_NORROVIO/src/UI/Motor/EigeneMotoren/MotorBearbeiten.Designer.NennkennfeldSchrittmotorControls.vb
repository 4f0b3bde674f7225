' Declares, as one part of the MotorBearbeiten form, the control fields for two sections: a
' stepper-motor block of TechnischerWert inputs and labels, and a servo-motor block with layout
' panels, a group box, a picture box, an XYChartNET chart and paired TechnischerWert inputs. No
' field is assigned here, so each stays Nothing until code of the form assigns it.
Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits NORROVIO.UI.Common.NorrovioForm

    ''' <summary>
    ''' Because these fields are declared WithEvents, any Handles clause bound to them is detached
    ''' from the old instance and attached to the new one whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents FS_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents FMS_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents MS_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents NennkennfeldSchrittmotorSchrittzahlLabel As Telerik.WinControls.UI.RadLabel
    ''' <summary>
    ''' The ten As fields are numbered 1 to 10 and share one control type.
    ''' </summary>
    Friend WithEvents As1_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As2_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As3_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As4_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As5_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As6_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As7_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As8_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As9_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents As10_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel22 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel23 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MaximalkennfeldServomotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaximalkennfeldServomotorHinweisLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PictureBox10 As Common.NorrovioPictureBox
    Friend WithEvents RadGroupBox7 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel24 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MaximalkennfeldServomotorXyChartNETCtl As XYChartNet.XYChartNETCtl
    Friend WithEvents TableLayoutPanel25 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MaximalkennfeldServomotorMaximalkennfeldLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaximalkennfeldServomotorDrehzahlLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaximalkennfeldServomotorDrehmomentLabel As Telerik.WinControls.UI.RadLabel
    ''' <summary>
    ''' Each numbered index declares an n field and a T field, matching the separate Drehzahl and
    ''' Drehmoment labels above.
    ''' </summary>
    Friend WithEvents Servomotor_Max0n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_Max0T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_Max1n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_Max1T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_Max2n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_Max2T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_Max3n_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_Max3T_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_Max4n_TechnischerWert As Controls.TechnischerWert
End Class
End Namespace
