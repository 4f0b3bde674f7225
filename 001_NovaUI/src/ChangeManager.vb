''' <summary>
''' Keeps the changed flag of a form or control and tells changes made by code (inside
''' BeginInternalChange) from changes made by the user.
''' </summary>
Public Class ChangeManager

   Private _internalChanges As Integer
   Private _changed As Boolean

   ''' <summary>True after SetChanged until ResetChanged.</summary>
   Public ReadOnly Property Changed As Boolean
      Get
         Return _changed
      End Get
   End Property

   ''' <summary>True while at least one BeginInternalChange scope is open.</summary>
   Public ReadOnly Property ChangeIntern As Boolean
      Get
         Return _internalChanges > 0
      End Get
   End Property

   Public Sub SetChanged()
      _changed = True
   End Sub

   Public Sub ResetChanged()
      _changed = False
   End Sub

   ''' <summary>
   ''' Opens a scope in which changes count as made by code; disposing the result closes it.
   ''' Scopes may nest.
   ''' </summary>
   ''' <param name="sender">The object that makes the change, if any.</param>
   Public Function BeginInternalChange(Optional sender As Object = Nothing) As IDisposable
      _internalChanges += 1
      Return New InternalChange(Me)
   End Function

   Private NotInheritable Class InternalChange
      Implements IDisposable

      Private _manager As ChangeManager

      Public Sub New(manager As ChangeManager)
         _manager = manager
      End Sub

      Public Sub Dispose() Implements IDisposable.Dispose
         ' A second Dispose does not close another scope.
         If _manager IsNot Nothing Then
            _manager._internalChanges -= 1
            _manager = Nothing
         End If
      End Sub
   End Class

End Class
