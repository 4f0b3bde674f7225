' A user control that pairs an inner technical-value editor with an info button and puts the pair
' forward as one control. Unit, measure and value properties pass straight through to the inner
' editor and keep no state of their own. The inner ValueChanged event is raised again with this
' wrapper as sender, and a shared change-monitor adapter listens for that outer event to mark the
' wrapper as changed.
Imports System.ComponentModel
Imports NORROVIO.UI.Helper
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.DriveControl
Imports Nova.Web.Extensions
Imports Nova.UI.Extender.ChangeMonitor

Namespace UI.Controls
Public Class TechnischerWertMitInfoButton
 Implements IScreenTipSupportControl, IChangeMonitorControl

  <Description("Tritt ein, wenn sich der Wert des Steuerelements ändert.")>
  Public Event ValueChanged As EventHandler(Of TechnischerWertValueChangedEventArgs)

  Public Sub New()
    InitializeComponent()
    InfoRadButton.SvgImage = My.Resources.InformationSvg
  End Sub

  <Browsable(False)>
  Public ReadOnly Property TechnischerWertControl As TechnischerWert
    Get
      Return _technischerWertControl
    End Get
  End Property

  Public ReadOnly Property ScreenTipControls As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
    Get
      ' Screen tips attach only to the info button, not to the value editor.
      Return {InfoButton}
    End Get
  End Property

  Public Property EinheitenDropDownCollapsed() As Boolean
    Get
      Return TechnischerWertControl.EinheitenDropDownCollapsed
    End Get
    Set(value As Boolean)
      TechnischerWertControl.EinheitenDropDownCollapsed = value
    End Set
  End Property

  Public Property MassID() As Einheiten.Maß
    Get
      Return TechnischerWertControl.MassID
    End Get
    Set(value As Einheiten.Maß)
      TechnischerWertControl.MassID = value
    End Set
  End Property

  Public ReadOnly Property TechnischerWert As Einheiten.TechnischerWert
    Get
      Return TechnischerWertControl.TechnischerWert
    End Get
  End Property

  <Browsable(False)>
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property InfoButton As Telerik.WinControls.UI.RadButton
    Get
      Return InfoRadButton
    End Get
  End Property

  Public Sub ResetValue()
    TechnischerWertControl.ResetValue()
  End Sub

  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' Applies a uniform margin of 3 on every side when the control loads.
    Margin = New Padding(3, 3, 3, 3)
  End Sub

  ''' <summary>
  ''' Passes the same event args on, but with Me as sender, so listeners see the wrapper rather than
  ''' the inner editor.
  ''' </summary>
  Private Sub TechnischerWertControl_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles _technischerWertControl.ValueChanged
    RaiseEvent ValueChanged(Me, e)
  End Sub

#Region "IChangeMonitorControl implementieren..."

  Public ReadOnly Property ChangeMonitorControl As Nova.UI.Extender.ChangeMonitor.Control Implements IChangeMonitorControl.ChangeMonitorControl
    Get
      Return _changeMonitorControlInstance
    End Get
  End Property

  ''' <summary>
  ''' Shared, so one adapter serves every instance; the instance that changed is told apart only by
  ''' the event sender.
  ''' </summary>
  Private Shared ReadOnly _changeMonitorControlInstance As New TechnischerWertChangeMonitorControl

  Private Class TechnischerWertChangeMonitorControl
    Inherits Nova.UI.Extender.ChangeMonitor.Control

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Looks up the wrapper's ValueChanged event by reflection, using NameOf so a renamed event
    ''' keeps matching, and maps it to the handler below.
    ''' </summary>
    Public Overrides Sub Init()
      Dim aValueChangedEventHandler As New EventHandler(Of TechnischerWertValueChangedEventArgs)(AddressOf ValueChanged)
      mType = GetType(TechnischerWertMitInfoButton)

      mEventMapping.Add(mType.GetEvent(NameOf(TechnischerWertMitInfoButton.ValueChanged)), aValueChangedEventHandler)
    End Sub

    Private Sub ValueChanged(ByVal sender As Object, ByVal e As TechnischerWertValueChangedEventArgs)
      ' The cast relies on the wrapper raising ValueChanged with itself as sender.
      ChangeMonitor.SetChangeState(DirectCast(sender, TechnischerWertMitInfoButton))
    End Sub
  End Class
#End Region

End Class
End Namespace
