Namespace Extender.ChangeMonitor

   ''' <summary>
   ''' A control that tells the change monitor itself which of its events mean "changed".
   ''' </summary>
   Public Interface IChangeMonitorControl
      ReadOnly Property ChangeMonitorControl As Control
   End Interface

End Namespace
