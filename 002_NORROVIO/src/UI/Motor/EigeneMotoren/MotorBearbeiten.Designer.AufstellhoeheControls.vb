' Declares, as one part of the partial form class, the Friend WithEvents fields for a group of
' controls: ten TechnischerWert value fields numbered 0 to 9, double-buffered Telerik table layout
' panels, Telerik labels, picture boxes, a group box, an XY chart control and two further numbered
' series of TechnischerWert fields. Because the fields are WithEvents, any method of the class
' that names one in a Handles clause is attached to it, and those handlers follow the field
' whenever it is reassigned. Each field holds Nothing until the class assigns a control to it.
Namespace UI.Motor.EigeneMotoren
    Partial Class MotorBearbeiten
        Inherits NORROVIO.UI.Common.NorrovioForm

        ''' <summary>
        ''' These ten fields differ only by the digit 0 to 9 in their names.
        ''' </summary>
        Friend WithEvents Schrittmotor_Max0T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max1T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max2T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max3T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max4T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max5T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max6T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max7T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max8T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Schrittmotor_Max9T_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        ''' <summary>
        ''' The Telerik double-buffered table layout panels and group box only arrange the controls;
        ''' they hold no values of their own.
        ''' </summary>
        Friend WithEvents TableLayoutPanel30 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents TableLayoutPanel31 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents TemperaturServomotorLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents TemperaturHinweisLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents PictureBox14 As NORROVIO.UI.Common.NorrovioPictureBox
        Friend WithEvents TableLayoutPanel34 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents TableLayoutPanel35 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents AufstellhoeheServomotorLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents AufstellhoeheHinweisLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents PictureBox16 As NORROVIO.UI.Common.NorrovioPictureBox
        Friend WithEvents RadGroupBox10 As Telerik.WinControls.UI.RadGroupBox
        Friend WithEvents TableLayoutPanel36 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        ''' <summary>
        ''' XYChartNet chart control; because it is WithEvents, its events can be handled with
        ''' Handles clauses elsewhere in the class.
        ''' </summary>
        Friend WithEvents AufstellhoeheXyChartNETCtl As XYChartNet.XYChartNETCtl
        Friend WithEvents TableLayoutPanel37 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents AufstellhoeheKorrekturAufstellhoeheLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents AufstellhoeheLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents AufstellhoeheLastfaktorLabel As Telerik.WinControls.UI.RadLabel
        ''' <summary>
        ''' Five numbered value fields, 0 through 4.
        ''' </summary>
        Friend WithEvents Aufstellhoehe_0_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Aufstellhoehe_1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Aufstellhoehe_2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Aufstellhoehe_3_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents Aufstellhoehe_4_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        ''' <summary>
        ''' Four numbered value fields, 0 through 3, one fewer than the series above, so a shared
        ''' index across both series must stop at 3 here.
        ''' </summary>
        Friend WithEvents AufstellhoeheLastfaktor_0_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents AufstellhoeheLastfaktor_1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents AufstellhoeheLastfaktor_2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
        Friend WithEvents AufstellhoeheLastfaktor_3_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    End Class
End Namespace
