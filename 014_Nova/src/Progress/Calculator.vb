' Computes progress percentages. The shared overloads turn a step count into a truncated
' percentage, optionally scaled by an emphasis weight from 0 to 100. An instance adds up the
' percentages of its Steps, each any IProgress, so weighted steps combine into one total. A total
' above 100 either throws or is capped at 100, depending on
' RaiseExceptionForInvalidProgressCalculation.
Namespace Progress
Public Class Calculator
  Implements IProgress

  Public Shared Function GetProgressInPercentage(currentStep As Decimal, totalSteps As Decimal) As Integer
    If totalSteps < 0 Then
      Throw New ArgumentException("[totalSteps] can't be negative.", NameOf(totalSteps))
    End If

    If currentStep < 0 Then
      Throw New ArgumentException("[currentStep] can't be negative.", NameOf(currentStep))
    End If

    If currentStep > totalSteps Then Throw New ArgumentException("The current step is larger than allowed.", NameOf(currentStep))

    ' The result is truncated, so 1 of 3 gives 33. A totalSteps of 0 passes the checks only with
    ' currentStep 0, and then gives 0.
    If totalSteps = 0 Then Return 0
    Return CInt(Math.Truncate((currentStep * 100) / totalSteps))
  End Function

  Public Shared Function GetProgressInPercentage(currentStep As Decimal, totalSteps As Decimal, totalProgressEmphasis As Integer) As Integer
    If totalProgressEmphasis < 0 Then Throw New ArgumentException("[totalProgressEmphasis] can't be negative.", NameOf(totalProgressEmphasis))
    If totalProgressEmphasis > 100 Then Throw New ArgumentException("[totalProgressEmphasis] can't be greater than 100.", NameOf(totalProgressEmphasis))

    ' The value is truncated twice, first inside the base overload and then by Fix. For example, 1
    ' of 3 steps gives 33, and with emphasis 50 that becomes 16.5, so 16 is returned.
    Return CInt(Fix(GetProgressInPercentage(currentStep, totalSteps) * (totalProgressEmphasis / 100)))
  End Function


  Public ReadOnly Property Steps As New List(Of IProgress)

  ''' <summary>
  ''' With the default True, an over-100 sum throws. Set to False, it is capped at 100.
  ''' </summary>
  Public Property RaiseExceptionForInvalidProgressCalculation As Boolean = True

  Public Function GetProgressInPercentage() As Integer Implements IProgress.GetProgressInPercentage
    Dim calculatedProgress As Integer

    ' An empty Steps list gives 0. Two finished steps with emphases 60 and 40 sum to exactly 100.
    calculatedProgress = Me.Steps.Sum(Function(progressStep) progressStep.GetProgressInPercentage)

    If calculatedProgress > 100 Then
      If RaiseExceptionForInvalidProgressCalculation Then Throw New InvalidOperationException("Progress calculation results in more than 100%")
      Return 100
    Else
      Return calculatedProgress
    End If
  End Function

End Class

End Namespace
