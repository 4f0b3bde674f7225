Imports System.Reflection

Namespace Extender.ChangeMonitor

   ''' <summary>
   ''' Tells the change monitor how to watch controls of one type: Init sets mType and maps each
   ''' event that means "changed" to a handler, which calls ChangeMonitor.SetChangeState with the
   ''' changed control. One instance may serve all controls of the type.
   ''' </summary>
   Public MustInherit Class Control

      Protected mType As Type
      Protected ReadOnly mEventMapping As New Dictionary(Of EventInfo, [Delegate])

      Private _initialized As Boolean
      Private _changeMonitor As ChangeMonitorExtender

      Public MustOverride Sub Init()

      ''' <summary>
      ''' The monitor that attached this instance last. SetChangeState passes the control on to the
      ''' monitor that observes it, so a shared instance serves several monitors.
      ''' </summary>
      Protected ReadOnly Property ChangeMonitor As ChangeMonitorExtender
         Get
            Return _changeMonitor
         End Get
      End Property

      Friend Sub Attach(control As System.Windows.Forms.Control, changeMonitor As ChangeMonitorExtender)
         If Not _initialized Then
            Init()
            _initialized = True
         End If
         _changeMonitor = changeMonitor
         For Each mapping In mEventMapping
            mapping.Key.AddEventHandler(control, mapping.Value)
         Next
      End Sub

      Friend Sub Detach(control As System.Windows.Forms.Control)
         For Each mapping In mEventMapping
            mapping.Key.RemoveEventHandler(control, mapping.Value)
         Next
      End Sub

   End Class

   ''' <summary>
   ''' Watches a control that is no IChangeMonitorControl through the first of the usual change
   ''' events its type has.
   ''' </summary>
   Friend Class StandardControl
      Inherits Control

      Private Shared ReadOnly ChangeEvents As String() = {"ValueChanged", "CheckedChanged", "ToggleStateChanged", "SelectedIndexChanged", "SelectedValueChanged", "TextChanged"}

      Public Sub New(type As Type)
         mType = type
      End Sub

      Public Overrides Sub Init()
         Dim handler = GetType(StandardControl).GetMethod(NameOf(OnChanged), BindingFlags.Instance Or BindingFlags.NonPublic)
         For Each eventName In ChangeEvents
            Dim changeEvent = mType.GetEvent(eventName)
            If changeEvent IsNot Nothing Then
               mEventMapping.Add(changeEvent, [Delegate].CreateDelegate(changeEvent.EventHandlerType, Me, handler))
               Exit For
            End If
         Next
      End Sub

      Private Sub OnChanged(sender As Object, e As EventArgs)
         ChangeMonitor.SetChangeState(DirectCast(sender, System.Windows.Forms.Control))
      End Sub

   End Class

End Namespace
