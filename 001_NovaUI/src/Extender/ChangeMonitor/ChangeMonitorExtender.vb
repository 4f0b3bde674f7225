Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Namespace Extender.ChangeMonitor

   ''' <summary>
   ''' Raises Changed when the value of an observed control changes. A control is observed after
   ''' SetObserve(control, True); an IChangeMonitorControl names its own change events, other
   ''' controls are watched through their usual change event (ValueChanged, CheckedChanged, ...).
   ''' </summary>
   <ProvideProperty("Observe", GetType(System.Windows.Forms.Control))>
   Public Class ChangeMonitorExtender
      Inherits Component
      Implements IExtenderProvider

      ''' <summary>The monitor that observes a control, so shared Control instances reach it.</summary>
      Private Shared ReadOnly Owners As New ConditionalWeakTable(Of System.Windows.Forms.Control, ChangeMonitorExtender)
      Private Shared ReadOnly StandardControls As New Dictionary(Of Type, Control)

      Private ReadOnly _observed As New Dictionary(Of System.Windows.Forms.Control, Control)

      Public Event Changed As EventHandler(Of ChangedEventArgs)

      Public Sub New()
      End Sub

      Public Sub New(container As IContainer)
         container.Add(Me)
      End Sub

      Public Function CanExtend(extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
         Return TypeOf extendee Is System.Windows.Forms.Control
      End Function

      <DefaultValue(False)>
      Public Function GetObserve(control As System.Windows.Forms.Control) As Boolean
         Return _observed.ContainsKey(control)
      End Function

      Public Sub SetObserve(control As System.Windows.Forms.Control, value As Boolean)
         If value = GetObserve(control) Then Return
         If value Then
            Dim monitorControl = GetMonitorControl(control)
            Owners.Remove(control)
            Owners.Add(control, Me)
            _observed.Add(control, monitorControl)
            monitorControl.Attach(control, Me)
         Else
            _observed(control).Detach(control)
            _observed.Remove(control)
            Owners.Remove(control)
         End If
      End Sub

      ''' <summary>
      ''' Reports a change of control. A control that another monitor observes is reported there.
      ''' </summary>
      Public Sub SetChangeState(control As System.Windows.Forms.Control)
         Dim owner As ChangeMonitorExtender = Nothing
         If Not _observed.ContainsKey(control) AndAlso Owners.TryGetValue(control, owner) Then
            owner.SetChangeState(control)
         Else
            RaiseEvent Changed(Me, New ChangedEventArgs(control))
         End If
      End Sub

      Private Shared Function GetMonitorControl(control As System.Windows.Forms.Control) As Control
         Dim monitorControl = TryCast(control, IChangeMonitorControl)
         If monitorControl IsNot Nothing Then Return monitorControl.ChangeMonitorControl

         Dim standard As Control = Nothing
         If Not StandardControls.TryGetValue(control.GetType(), standard) Then
            standard = New StandardControl(control.GetType())
            StandardControls.Add(control.GetType(), standard)
         End If
         Return standard
      End Function

      Protected Overrides Sub Dispose(disposing As Boolean)
         If disposing Then
            For Each control In _observed.Keys.ToList()
               SetObserve(control, False)
            Next
         End If
         MyBase.Dispose(disposing)
      End Sub

   End Class

End Namespace
