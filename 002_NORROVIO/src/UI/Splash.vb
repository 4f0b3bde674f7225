' On load, runs the base handling, then calls CenterToCurrentScreen to reposition itself.
Imports NORROVIO.Extensions

Namespace UI
Public Class Splash
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Me.CenterToCurrentScreen()
    End Sub
End Class
End Namespace
