' A wizard keeps an ordered collection of steps and a 1-based current step number, where 0 means
' that no step is active. Every navigation method goes through GoToStep, which hides the previous
' step's window, moves the new window to the same screen position and shows it.
Namespace Wizard
    Public Class Wizard
        Implements IDisposable

        ''' <summary>
        ''' This is 1-based: step n is mSteps(n - 1), and 0 means no step is active.
        ''' </summary>
        Private mintStep As Integer
        Private mSteps As WizardStepCollection

        Public Sub New()
            Me.mSteps = New WizardStepCollection
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Only the reference is dropped. The steps and their windows are not disposed here;
            ' that needs WizardStepCollection.Dispose.
            Me.mSteps = Nothing
            GC.SuppressFinalize(Me)
        End Sub

        Public Sub GoToStep(ByVal pintStep As Integer)
            Cursor.Current = Cursors.WaitCursor
            Dim previousStep As WizardStep = Me.CurrentStep
            ' The step number changes only once the step exists, so a failed move keeps the current step.
            Dim nextStep As WizardStep = If(pintStep = 0, Nothing, Me.mSteps(pintStep - 1))
            If nextStep Is Nothing Then
                Throw New NotSupportedException("Den Schritt mit der Nummer [" & pintStep & "] existiert nicht!")
            Else
                Me.mintStep = pintStep
                If previousStep IsNot Nothing Then
                    previousStep.Deactivate()
                    ' The position is taken from the old window so that the new step appears
                    ' exactly where the previous one was.
                    nextStep.Location = previousStep.Location
                End If
                nextStep.Activate()
            End If
        End Sub

        Public Sub GoNext()
            Me.GoToStep(Me.mintStep + 1)
        End Sub

        Public Sub GoPrevious()
            Me.GoToStep(Me.mintStep - 1)
        End Sub

        Public Sub GoLast()
            ' On an empty collection this asks for step 0 and throws.
            Me.GoToStep(Me.mSteps.Count)
        End Sub

        Public Sub GoFirst()
            Me.GoToStep(1)
        End Sub

        Public ReadOnly Property CurrentStep() As WizardStep
            Get
                If Me.mintStep = 0 Then
                    Return Nothing
                Else
                    Return Me.mSteps(Me.mintStep - 1)
                End If
            End Get
        End Property

        Public ReadOnly Property CurrentStepIndex() As Integer
            Get
                Return Me.mintStep
            End Get
        End Property

        Public ReadOnly Property Steps() As WizardStepCollection
            Get
                Return Me.mSteps
            End Get
        End Property

        ''' <summary>
        ''' Definiert den Typ einer Wechselmethode
        ''' </summary>
        ''' <remarks></remarks>
        Public Delegate Sub GoDelegate()

    End Class
End Namespace
