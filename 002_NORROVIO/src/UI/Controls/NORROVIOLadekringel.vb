' Wraps a Telerik waiting bar held in the Ladekringel member and forwards association, state,
' reset, stop and start calls to it. A shared factory also returns a waiting-bar element taken
' from a short-lived instance.
Imports System.ComponentModel
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace UI.Controls
Public Class NORROVIOLadekringel

    Public Shared Function CreateWaitingBarElement() As RadWaitingBarElement
        ' The instance is disposed when the Using block ends. The element is first removed from
        ' the root element's children so it is no longer in that control's element tree and the
        ' caller can give it another parent.
        Using ragel As New NORROVIOLadekringel()
            Dim waitelem As RadWaitingBarElement = ragel.Ladekringel.WaitingBarElement
            ragel.Ladekringel.RootElement.Children.Remove(waitelem)
            Return waitelem
        End Using
    End Function

    Public Property AssociatedControl As Control
        Get
            Return Ladekringel.AssociatedControl
        End Get
        Set(value As Control)
            Ladekringel.AssociatedControl = value
        End Set
    End Property

    Public ReadOnly Property IsWaiting() As Boolean
        Get
            Return Ladekringel.IsWaiting
        End Get
    End Property

    <Description("The method sets the indicator to its initial position")>
    Public Sub ResetWaiting()
        Ladekringel.ResetWaiting()
    End Sub

    <Description("The method stops control's waiting animation")>
    Public Sub StopWaiting()
        Ladekringel.StopWaiting()
    End Sub

    <Description("The method starts control's waiting animation")>
    Public Sub StartWaiting(Optional forceWindowsMeldungen As Boolean = True)
        ' Passes ElementVisibility.Collapsed to the project's StartWaiting extension. When
        ' forceWindowsMeldungen is True, the default, DoEvents then processes pending window
        ' messages so the started animation can repaint before the caller continues.
        NORROVIO.Extensions.RadWaitingBarExtensions.StartWaiting(Ladekringel, ElementVisibility.Collapsed)
        If forceWindowsMeldungen Then
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

End Class
End Namespace
