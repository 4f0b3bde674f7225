' Declares the designer-side controls and the private state of the form MotorBearbeiten, which
' derives from NorrovioForm. Most input controls are TechnischerWert fields in two sets, one
' prefixed Servomotor_ and one prefixed Schrittmotor_, laid out with Telerik group boxes, labels
' and double-buffered table layout panels. All controls are Friend WithEvents, so any code in the
' assembly can reach them and event handlers can attach through Handles clauses. The private
' fields hold the form's state: a motor type fixed at construction, several flags, and lists of
' TechnischerWert inputs grouped by category.
Imports Nova.UI
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NLog

Namespace UI.Motor.EigeneMotoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MotorBearbeiten
    Inherits NorrovioForm

    ''' <summary>
    ''' Container for designer-created components; it holds Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to the field moves any Handles-bound handlers from
    ''' the old instance to the new one.
    ''' </summary>
    Friend WithEvents Servomotor_T0_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_J_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_nNenn_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_nMax_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_m_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents NenndatenServomotorNenndatenPictureBox As Common.NorrovioPictureBox
    Friend WithEvents NenndatenServomotorStromNetzPictureBox As Common.NorrovioPictureBox
    Friend WithEvents RadGroupBox2 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel9 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ElektrischeKennwerteServomotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents OptionaleAngabenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Servomotor_P_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_U_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_LN_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_LMax_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_L0_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_kT_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Servomotor_tM_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel10 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents SchrittmotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NenndatenSchrittmotorAngebenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NorrovioPictureBox1 As Common.NorrovioPictureBox
    Friend WithEvents RadGroupBox3 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel12 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NenndatenSchrittmotorNenndatenPictureBox As Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel13 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NenndatenSchrittmotorNenndatenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadGroupBox4 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel14 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ElektrischeKennwerteSchrittmotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NenndatenSchrittmotorStromNetzPictureBox As Common.NorrovioPictureBox
    Friend WithEvents ServomotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Schrittmotor_TMax_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Schrittmotor_T0_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Schrittmotor_J_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Schrittmotor_nMax_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Schrittmotor_m_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Schrittmotor_P_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Schrittmotor_U_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents Schrittmotor_LN_TechnischerWert As Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel15 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel16 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NennkennfeldServomotorServomotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PictureBox6 As Common.NorrovioPictureBox
    Friend WithEvents NennkennfeldServomotorHinweisLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadGroupBox6 As Telerik.WinControls.UI.RadGroupBox
    ''' <summary>
    ''' Also WithEvents, so a handler can react to its events through a Handles clause like the
    ''' input fields.
    ''' </summary>
    Friend WithEvents EinheitenDropDown As Controls.EinheitenDropDown
    Friend WithEvents GeometrieEinheitLabel As Telerik.WinControls.UI.RadLabel
    ''' <summary>
    ''' Typed as TechnischerWertMitInfoButton, unlike the plain TechnischerWert inputs above;
    ''' DurchmesserVierkantmass_TechnischerWert below uses the same type.
    ''' </summary>
    Friend WithEvents Motorgehaeuselaenge_TechnischerWert As Controls.TechnischerWertMitInfoButton
    Friend WithEvents TableLayoutPanel42 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel43 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel44 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel45 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel46 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents FlanschtypLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeometrieHinweisLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DurchmesserVierkantmass_TechnischerWert As Controls.TechnischerWertMitInfoButton

#Region "Konstanten und Membervariablen"
    ''' <summary>
    ''' A compile-time constant: it cannot change at run time and needs no instance to read.
    ''' </summary>
    Private Const MotorenTabellenName As String = "Motoren"

    ''' <summary>
    ''' Not ReadOnly, so unlike _motorTyp it can be changed after construction.
    ''' </summary>
    Private _motorKopie As Boolean
    ''' <summary>
    ''' ReadOnly, so it can only be set here or in a constructor and then stays fixed for the life
    ''' of the form.
    ''' </summary>
    Private ReadOnly _motorTyp As Motortyp

    ''' <summary>
    ''' A Boolean field starts as False until something sets it.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' ReadOnly fixes only the list reference: items can still be added and removed. With no
    ''' initializer here, the list is Nothing unless a constructor creates it. The same applies to
    ''' the four lists below.
    ''' </summary>
    Private ReadOnly _fehlerhafteEingabenCont As List(Of TechnischerWert)
    Private ReadOnly _fehlerhafteEingabenMax As List(Of TechnischerWert)
    Private ReadOnly _fehlerhafteEingabenSchrittzahl As List(Of TechnischerWert)
    Private ReadOnly _fehlerhafteEingabenTemperatur As List(Of TechnischerWert)
    Private ReadOnly _fehlerhafteEingabenAufstellhoehe As List(Of TechnischerWert)
    ''' <summary>
    ''' Not ReadOnly, so the whole list can be swapped out, not just its contents. It is Nothing
    ''' until assigned.
    ''' </summary>
    Private _checkDataErfolgreich As List(Of Boolean)

    ''' <summary>
    ''' At class level, Dim declares a Private field. Color is a structure, so the field starts as
    ''' Color.Empty instead of Nothing.
    ''' </summary>
    Dim _defaultTechnischerWertBorderColor As Color

    ''' <summary>
    ''' Starts as False, like _readOnlyModus below.
    ''' </summary>
    Private _changed As Boolean
    Private _readOnlyModus As Boolean

#End Region

End Class
End Namespace
