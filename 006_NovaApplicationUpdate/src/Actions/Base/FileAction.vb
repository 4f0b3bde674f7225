' Base for one step of an update that works on a model File. A subclass's Execute does the work,
' sets the protected percentage and calls PercentageChange, then calls Finish, which fixes the
' percentage at 100 and raises PercentageChanged before Finished so listeners see the final value
' first.
Imports Nova.ApplicationUpdate.Model

Namespace Actions.Base
Public MustInherit Class FileAction
  Protected mintPercentage As Integer
  Protected mFile As File

  ' Events
  Public Event Finished As EventHandler
  Public Event PercentageChanged As EventHandler

  Friend Sub New(ByVal pFile As File)
    mFile = pFile
  End Sub


  Public ReadOnly Property File() As File
    Get
      Return mFile
    End Get
  End Property


  ''' <summary>
  ''' True until the percentage reaches 100, so an action that has not run yet (still 0) counts as
  ''' busy.
  ''' </summary>
  Public ReadOnly Property Busy() As Boolean
    Get
      If (mintPercentage >= 100) Then
        Return False
      Else
        Return True
      End If
    End Get
  End Property

  Public ReadOnly Property Percentage() As Integer
    Get
      Return mintPercentage
    End Get
  End Property

  ''' <summary>
  ''' Sets the percentage to 100 and raises the event Finished.
  ''' </summary>
  Protected Sub Finish()
    mintPercentage = 100
    RaiseEvent PercentageChanged(Me, New EventArgs)
    RaiseEvent Finished(Me, New EventArgs)
  End Sub

  ''' <summary>
  ''' Raises the event PercentageChanged.
  ''' </summary>
  Protected Sub PercentageChange()
    RaiseEvent PercentageChanged(Me, New EventArgs)
  End Sub

  Public MustOverride Sub Execute()

End Class
End Namespace
