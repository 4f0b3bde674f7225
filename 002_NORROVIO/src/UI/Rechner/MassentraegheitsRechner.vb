' Declares the controls and private state of a Telerik-based form derived from NorrovioForm: five
' input controls from the Rechner.Controls namespace, two TechnischerWert fields, a grid with its
' label, and two buttons with a flow panel. It also holds one Einzelkoerper, one Gesamtsystem and
' three Boolean flags, all False and Nothing until assigned. Dispose releases the form's component
' container before the base form cleans up.
Imports NORROVIO.Lib.Einheiten
Imports NORROVIO.Lib.Materialdichte
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Rechner.Controls
Imports Nova.Tools
Imports Telerik.WinControls.UI

Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MassentraegheitsRechner
    Inherits NorrovioForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even when disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone; components stays Nothing when no component was ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles bind to these controls' events, and assigning
    ''' a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents VerteilungsWinkelTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents AbweichenderStartpunktEKTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents GesamtsystemLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GesamtSystemGrid As Telerik.WinControls.UI.RadGridView
    Friend WithEvents FlowLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
    Friend WithEvents UebernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents KugelControl As NORROVIO.UI.Rechner.Controls.Kugel
    Friend WithEvents KegelstumpfControl As NORROVIO.UI.Rechner.Controls.Kegelstumpf
    Friend WithEvents QuaderControl As NORROVIO.UI.Rechner.Controls.Quader
    Friend WithEvents ZylinderControl As NORROVIO.UI.Rechner.Controls.Zylinder
    Friend WithEvents AllgemeineTraegheitControl As NORROVIO.UI.Rechner.Controls.AllgemeineTraegheit

    ' MTR : dimensionen Einzelkörper
    Private _aktuellerEinzelkoerper As Einzelkoerper

    ' MTR : Gesamtsystem mit allen hinzugefügten Einzelkörpern
    Private _gesamtSystem As Gesamtsystem

    ' MTR : Flag ob bei Änderungen im Einzelkörper intern reagiert wird
    Private _changeIntern As Boolean

    ' MTR : Flag ob bei Berechnung ein Schwerpunktanteil existiert
    Private _mitSchwerpunktBerechnung As Boolean

    Private _uebernehmenUndAbbrechenButtonAnzeigen As Boolean

End Class
End Namespace
