' A fixed progress value reported as set. It is checked only when read, so an out-of-range value
' throws from GetProgressInPercentage rather than from the setter.
Namespace Progress
Public Class StaticProgressStep
  Implements IProgress


  Public Sub New()
  End Sub

  Public Sub New(progress As Integer)
    Me.Progress = progress
  End Sub

  Public Property Progress As Integer
  Public Function GetProgressInPercentage() As Integer Implements IProgress.GetProgressInPercentage
    If Me.Progress < 0 Then Throw New ArgumentException("[Progress] can't be negative.", NameOf(Progress))
    If Me.Progress > 100 Then Throw New ArgumentException("[Progress] can't be greater than 100.", NameOf(Progress))

    Return Me.Progress
  End Function
End Class
End Namespace
