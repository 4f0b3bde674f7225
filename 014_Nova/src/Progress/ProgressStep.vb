' One counted step of progress. It keeps CurrentStep and TotalSteps and lets Calculator compute
' the percentage, using the weighted overload only when TotalProgressEmphasis has a value.
Namespace Progress
Public Class ProgressStep
  Implements IProgress
  ''' <summary>
  ''' TotalSteps stays 0 here, so the percentage is 0 while CurrentStep is 0, and reading it throws
  ''' once CurrentStep is positive.
  ''' </summary>
  Public Sub New()

  End Sub

  Public Sub New(totalSteps As Decimal)
    Me.TotalSteps = totalSteps
  End Sub

  Public Sub New(totalSteps As Decimal, totalProgressEmphasis As Integer?)
    Me.TotalSteps = totalSteps
    Me.TotalProgressEmphasis = totalProgressEmphasis
  End Sub

  Public Property CurrentStep As Decimal

  Public Property TotalSteps As Decimal

  Public Property TotalProgressEmphasis As Integer?

  Public Function GetProgressInPercentage() As Integer Implements IProgress.GetProgressInPercentage
    If TotalProgressEmphasis.HasValue Then
      Return Calculator.GetProgressInPercentage(CurrentStep, TotalSteps, TotalProgressEmphasis.Value)
    Else
      Return Calculator.GetProgressInPercentage(CurrentStep, TotalSteps)
    End If
  End Function
End Class
End Namespace
