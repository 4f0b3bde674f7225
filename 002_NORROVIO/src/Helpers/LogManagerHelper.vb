' Turns NLog logging off and on through a singleton that holds the IDisposable returned by
' LogManager.SuspendLogging. Disabling stores that token, and enabling disposes it, which resumes
' logging. A repeated Disable or an Enable with no stored token does nothing, so suspensions never
' pile up.
Imports System
Imports System.Windows.Forms

Imports NLog

Namespace Helpers
    Public Class LogManagerHelper

        'Singleton-element
        Private Shared ReadOnly Instance As New LogManagerHelper

        ''' <summary>
        ''' Nothing means this helper currently holds no suspension.
        ''' </summary>
        Private _logEnabler As IDisposable

        Private Sub New()
        End Sub

        Public Shared Sub EnableLogging()
            Instance.EnableLogging_Internal()
        End Sub

        Public Shared Sub DisableLogging()
            Instance.DisableLogging_Internal()
        End Sub

        Private Sub EnableLogging_Internal()
            If Not _logEnabler Is Nothing Then
                _logEnabler.Dispose()
                _logEnabler = Nothing
            End If
        End Sub

        Private Sub DisableLogging_Internal()
            If _logEnabler Is Nothing Then
                _logEnabler = LogManager.SuspendLogging
            End If
        End Sub
    End Class
End Namespace
