' Wraps one form as a wizard step, which can show it, hide it, move it and dispose it. Disposing
' the wrapped form while the handler is still hooked ends the whole application's message loop.
Namespace Wizard
    Public Class WizardStep
        Implements IDisposable

        Private WithEvents mWindow As Windows.Forms.Form

        Friend Sub New(ByVal pWindow As Windows.Forms.Form)
            Me.mWindow = pWindow
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Me.mWindow IsNot Nothing Then
                ' Only a visible window is closed; a hidden one is unhooked first, then disposed.
                If Me.mWindow.Visible Then Me.mWindow.Close()
                Dim lWindow As Windows.Forms.Form = Me.mWindow
                ' Clearing the WithEvents field unhooks mWindow_Disposed before Dispose, so
                ' disposing a hidden window does not exit the application. Closing a visible
                ' window disposes it while it is still hooked and so exits.
                Me.mWindow = Nothing
                lWindow.Dispose()
            End If
            GC.SuppressFinalize(Me)
        End Sub

        Public ReadOnly Property Window() As Windows.Forms.Form
            Get
                Return Me.mWindow
            End Get
        End Property

        Public Property Location() As Drawing.Point
            Get
                Return Me.mWindow.Location
            End Get
            Set(ByVal value As Drawing.Point)
                ' Without Manual, a form that has not been shown yet would ignore Location and
                ' place itself according to its StartPosition.
                Me.mWindow.StartPosition = Windows.Forms.FormStartPosition.Manual
                Me.mWindow.Location = value
            End Set
        End Property

        Public Sub Activate()
            Me.mWindow.Show()
            Me.mWindow.BringToFront()

            'starte Internet Verbindung
            If TypeOf mWindow Is frmUpdateStep3 Then
                ' Only frmUpdateStep3 starts work on activation, and it does so again each time
                ' that step is activated, after the window is visible.
                Call CType(mWindow, frmUpdateStep3).Execute()
            End If
        End Sub

        Public Sub Deactivate()
            Me.mWindow.Visible = False
        End Sub

        Private Sub mWindow_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles mWindow.Disposed
            Windows.Forms.Application.Exit()
        End Sub

    End Class


End Namespace
