Imports System.ComponentModel

Namespace Extender.ControlLock

   ''' <summary>
   ''' Locks and unlocks a set of controls together. The controls start locked; a locked control is
   ''' read-only where it has a ReadOnly property, otherwise disabled.
   ''' </summary>
   <ProvideProperty("Lock", GetType(Control))>
   Public Class ControlLockExtender
      Inherits Component
      Implements IExtenderProvider

      Private ReadOnly _controls As New List(Of Control)
      Private _controlsEnabled As Boolean

      Public Sub New()
      End Sub

      Public Sub New(container As IContainer)
         container.Add(Me)
      End Sub

      Public Function CanExtend(extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
         Return TypeOf extendee Is Control
      End Function

      <DefaultValue(False)>
      Public Function GetLock(control As Control) As Boolean
         Return _controls.Contains(control)
      End Function

      ''' <summary>A control added to the set takes on its current lock state.</summary>
      Public Sub SetLock(control As Control, value As Boolean)
         If value = GetLock(control) Then Return
         If value Then
            _controls.Add(control)
            SetEnabled(control, _controlsEnabled)
         Else
            _controls.Remove(control)
         End If
      End Sub

      ''' <summary>False while the controls are locked.</summary>
      Public ReadOnly Property ControlsEnabled As Boolean
         Get
            Return _controlsEnabled
         End Get
      End Property

      Public Sub EnableControls()
         SetControlsEnabled(True)
      End Sub

      Public Sub DisableControls()
         SetControlsEnabled(False)
      End Sub

      Private Sub SetControlsEnabled(value As Boolean)
         _controlsEnabled = value
         For Each control In _controls
            SetEnabled(control, value)
         Next
      End Sub

      Private Shared Sub SetEnabled(control As Control, value As Boolean)
         Dim readOnlyProperty = control.GetType().GetProperty("ReadOnly", GetType(Boolean))
         If readOnlyProperty IsNot Nothing AndAlso readOnlyProperty.CanWrite Then
            readOnlyProperty.SetValue(control, Not value, Nothing)
         Else
            control.Enabled = value
         End If
      End Sub

   End Class

End Namespace
