' Shows an overlay screen over a control for the span of a Using block: Show returns a disposable
' whose Dispose closes the overlay. The shared constructor subscribes once per process to the
' splash manager's FormShown event and restyles every shown overlay form with an opaque white
' background and a colored waiting indicator.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.SplashScreen

Namespace UI.Manager
Public Class OverlayManager
    Implements IDisposable

    Shared Sub New()
        AddHandler BaseSplashManager.FormShown, AddressOf BaseSplashManager_FormShown
    End Sub

    Private Shared Sub BaseSplashManager_FormShown(e As SplashFormEventArgs)
        Dim form = TryCast(e.Form, RadOverlayForm)
        ' Other splash forms raised by the same event are ignored.
        If form Is Nothing Then Return

        form.Opacity = 1
        form.BackColor = Color.White
        form.WaitingBar.BackColor = Color.White

        ' Expects the waiting bar to contain at least one indicator.
        form.WaitingBar.WaitingIndicators.Item(0).ElementColor = [Lib].Color.NORROVIOColors.FensaniaGruen
    End Sub

    Private ReadOnly _overlayScreen As OverlayScreen
    Public Shared Function Show(control As Windows.Forms.Control, Optional condition As Boolean = True) As IDisposable
        Return New OverlayManager(control, condition)
    End Function

    Private Sub New(control As Windows.Forms.Control, condition As Boolean)
        ' With a false condition or a control not yet on a form, no overlay is created and Dispose
        ' does nothing.
        If condition AndAlso control.FindForm IsNot Nothing Then
            _overlayScreen = New OverlayScreen()
            _overlayScreen.Show(control)
        End If

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _overlayScreen?.Close()
    End Sub
End Class
End Namespace
