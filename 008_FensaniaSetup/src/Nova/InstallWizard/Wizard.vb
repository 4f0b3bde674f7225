Namespace Global.Nova.InstallWizard
''' <summary>
''' Shows the step windows of a setup one at a time. GoToStep shows the chosen step (counted from 1) at
''' the place of the current one and hides the current one. Start shows the first step and runs until a
''' step window is closed or the application exits.
''' </summary>
Public Class Wizard
    Private ReadOnly mSteps As New List(Of WizardStep)
    Private mCurrent As WizardStep
    Private mContext As ApplicationContext

    Public ReadOnly Property Steps() As List(Of WizardStep)
        Get
            Return mSteps
        End Get
    End Property

    Public Sub Start()
        mContext = New ApplicationContext
        For Each wStep As WizardStep In mSteps
            AddHandler wStep.Window.FormClosed, AddressOf Window_FormClosed
        Next
        GoToStep(1)
        Application.Run(mContext)
    End Sub

    Public Sub GoToStep(ByVal pintStep As Integer)
        Dim nextStep As WizardStep = mSteps(pintStep - 1)
        Dim previous As WizardStep = mCurrent
        If nextStep Is previous Then Exit Sub
        If previous IsNot Nothing Then
            nextStep.Window.StartPosition = FormStartPosition.Manual
            nextStep.Window.Location = previous.Window.Location
        End If
        mCurrent = nextStep
        nextStep.Window.Show()
        nextStep.Window.Activate()
        If previous IsNot Nothing Then previous.Window.Hide()
    End Sub

    Private Sub Window_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        mContext.ExitThread()
    End Sub
End Class

''' <summary>
''' One step of a Wizard: the window shown for it.
''' </summary>
Public Class WizardStep
    Private ReadOnly mWindow As Form

    Public Sub New(ByVal pWindow As Form)
        mWindow = pWindow
    End Sub

    Public ReadOnly Property Window() As Form
        Get
            Return mWindow
        End Get
    End Property
End Class
End Namespace
