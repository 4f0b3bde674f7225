' Holds the designer-managed part of the KomplexeLastDefinition form: it releases the designer
' component container on disposal and declares the toolbar, menu, grid, chart, split and button
' controls as WithEvents fields, so handlers can bind to them with Handles clauses. It also keeps
' two column-name constants and the form's working state, whose ReadOnly fields can be set only
' during construction.
Option Strict On
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.DriveControl
Imports NORROVIO.Load
Imports Nova.Tools
Imports Nova.UI
Imports Telerik.WinControls.UI

Namespace UI.Last
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class KomplexeLastDefinition
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws, so
        ' the base form still releases its own resources.
        Try
            ' When disposing is False the call comes from finalization and managed components must
            ' not be touched; components stays Nothing if the designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, methods attach through Handles clauses, and assigning a new object to one
    ''' of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents mnuAlleLoeschen As ToolStripMenuItem
    Friend WithEvents sepAuf1 As ToolStripSeparator
    Friend WithEvents mnuAufloesen As ToolStripMenuItem
    Friend WithEvents tstMain As ToolStrip
    Friend WithEvents tsbOpen As ToolStripButton
    Friend WithEvents tsbSave As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsbExport As ToolStripButton
    Friend WithEvents tsbImport As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tsbPrintSettings As ToolStripButton
    Friend WithEvents tsbPrintPreview As ToolStripButton
    Friend WithEvents tsbPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents tsbCrosshair As ToolStripButton
    Friend WithEvents tsbDeltaCross As ToolStripButton
    Friend WithEvents tsbZoomIn As ToolStripButton
    Friend WithEvents tsbZoomOut As ToolStripButton
    Friend WithEvents tsbMove As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tsbOneGraph As ToolStripButton
    Friend WithEvents tsbTwoGraphs As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents tsbSettings As ToolStripButton
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripComboBox1 As ToolStripComboBox
    Friend WithEvents SegmentHinzufuegenToolStripButton As ToolStripButton
    Friend WithEvents BewegungHinzufuegenToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents DynamikToolStripButton As ToolStripButton

    Friend WithEvents LastToolStripButton As ToolStripButton

    Friend WithEvents NorrovioTheme As Common.NorrovioTheme
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents UebernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents NurDatenRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents DatenUndProfileRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents NurProfileRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents LastRadGridView As Telerik.WinControls.UI.RadGridView
    Friend WithEvents XyChart As XYChartNet.XYChartNETCtl
    Friend WithEvents ContentSplitContainer As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents XyChartSplitPanel As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents LastGridSplitPanel As Telerik.WinControls.UI.SplitPanel

#Region "Constants"
    ''' <summary>
    ''' Private column-name constants, usable only within this class.
    ''' </summary>
    Private Const StromstaerkeStartColumn As String = "I_a"
    Private Const StromstaerkeEndeColumn As String = "I_e"
#End Region


#Region "Fields"
    ''' <summary>
    ''' Not ReadOnly, so the whole mapping can be replaced after construction; both keys and values
    ''' are ZeitIntervall entries.
    ''' </summary>
    Private _zeitIntervallMapping As IDictionary(Of Zeitverlauf.ZeitIntervall, Zeitverlauf.ZeitIntervall)

    ''' <summary>
    ''' Starts as False, the Boolean default, until code sets it.
    ''' </summary>
    Private _chartMoveAllowed As Boolean

    ''' <summary>
    ''' ReadOnly fields can be assigned only in a constructor or initializer; afterwards the
    ''' reference is fixed, though the object it points to can still change.
    ''' </summary>
    Private ReadOnly _positionCheckingTool As LastPositionChecking

    Private ReadOnly _komplexeLastVorBearbeitung As KomplexeLastFall
    Private ReadOnly _komplexeLastTabellenManager As KomplexeLastTabellenManager

    ''' <summary>
    ''' Typed as Object, so under Option Strict On any member access needs an explicit cast first.
    ''' </summary>
    Private ReadOnly _driveControlEntity As Object

    Private ReadOnly _mergeColor As System.Drawing.Color

    Private ReadOnly _changeManager As ChangeManager

    ''' <summary>
    ''' Same type as the ReadOnly field above, but this one can be reassigned at any time.
    ''' </summary>
    Private _KomplexeLast As NORROVIO.Load.KomplexeLastFall
    Private _NorrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
#End Region

End Class
End Namespace
