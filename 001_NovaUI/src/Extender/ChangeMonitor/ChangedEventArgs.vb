Namespace Extender.ChangeMonitor

   Public Class ChangedEventArgs
      Inherits EventArgs

      Private ReadOnly _control As System.Windows.Forms.Control

      Public Sub New(control As System.Windows.Forms.Control)
         _control = control
      End Sub

      ''' <summary>The control whose value changed.</summary>
      Public ReadOnly Property Control As System.Windows.Forms.Control
         Get
            Return _control
         End Get
      End Property

   End Class

End Namespace
