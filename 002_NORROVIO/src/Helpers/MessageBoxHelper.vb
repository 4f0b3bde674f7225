' Shows message boxes, or suppresses them, and logs every message with a level taken from its
' icon. A hidden TopMost form is used as owner so that boxes appear in front. When MsgBoxAnzeigen
' is False, a box with OK only is skipped and answers OK, while any other button set throws
' instead.
Imports System
Imports System.Windows.Forms
Imports NLog

Namespace Helpers
    Public NotInheritable Class MessageBoxHelper
        Private Shared ReadOnly Logger As Logger = LogManager.GetCurrentClassLogger()

        'Das folgende Formular ist nur dafür gemacht, dass messageboxen im Allgemeinen oben auf dem Bildschirm angezeigt wird. Normalerweise bedingt das Fehlen der 'ParentClass'-Angabe, das MessageBoxen hinter dem Mainscreen/Dialogfenster liegen.
        Private Shared ReadOnly TopMostForm As New Form With
            {.TopMost = True} 'Komisch, dass Topmost nicht 'ambient' vom Mainscreen vererbt wird.

        ''' <summary>
        ''' As an auto-property this starts out False, so boxes stay suppressed until it is set to
        ''' True.
        ''' </summary>
        Public Shared Property MsgBoxAnzeigen As Boolean

        Private Sub New()
        End Sub

        Public Shared Function Show(text As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK,
                                    Optional icon As MessageBoxIcon = MessageBoxIcon.None,
                                    Optional title As String = "NORROVIO") As DialogResult

            ' Logging happens only after ShowMessageBox returns, so a box that throws because it
            ' cannot be suppressed is never logged here.
            Dim result = ShowMessageBox(text, buttons, icon, title)
            Dim logLevel = GetLogLevel(icon)
            ' Suppressed messages are marked in the log so they can be told apart from boxes the
            ' user actually saw.
            Dim resultText = If(result.Item2, $"[MsgBox suppressed] {text}", text)
            Logger.Log(logLevel, resultText)
            Return result.Item1
        End Function

        Private Shared Function ShowMessageBox(text As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, title As String) As (result As DialogResult, suppressed As Boolean)
            If MsgBoxAnzeigen Then Return (MessageBox.Show(TopMostForm, text, title, buttons, icon), False)

            If buttons = MessageBoxButtons.OK Then
                Return (DialogResult.OK, True)
            Else
                Throw New NotImplementedException($"Es wurde eine MessageBox unterdrückt, die auf den Anwender bezogen war, und nicht 'OkOnly' ist ({buttons}).")
            End If
        End Function

        Private Shared Function GetLogLevel(icon As MessageBoxIcon) As LogLevel
            ' The order matters because the values overlap as flags: Warning is 48 and contains
            ' the bits of Error (16) and Question (32). Testing Warning first keeps a warning from
            ' being logged as Info; None (0) matches no test and falls through to Trace.
            If (icon.HasFlag(MessageBoxIcon.Warning)) Then
                Return LogLevel.Warn
            ElseIf (icon.HasFlag(MessageBoxIcon.Asterisk) OrElse icon.HasFlag(MessageBoxIcon.Question)) Then
                Return LogLevel.Info
            ElseIf (icon.HasFlag(MessageBoxIcon.Error)) Then
                Return LogLevel.Error
            Else
                Return LogLevel.Trace
            End If
        End Function
    End Class
End Namespace
