' Sends each prompt either to a real MsgBox or, when display is switched off, to an automatic OK
' answer. The prompt is logged in both cases, at a level derived from the style flags. The shared
' MsgBoxAnzeigen switch decides the path for every caller.
Imports System.Text
Imports NLog

Namespace Manager

    Public Class MessageBoxManager
        Private Shared ReadOnly Logger As Logger = LogManager.GetCurrentClassLogger()

        ''' <summary>
        ''' Defaults to False, so messages are suppressed until something sets it.
        ''' </summary>
        Public Shared MsgBoxAnzeigen As Boolean

        Public Shared Function Show(prompt As Object,
                                    Optional buttons As MsgBoxStyle = MsgBoxStyle.OkOnly,
                                    Optional title As Object = "NORROVIO") As MsgBoxResult

            Dim result As MsgBoxResult
            Dim sbLoggerOutput As New StringBuilder
            sbLoggerOutput.Append(prompt)

            If MessageBoxManager.MsgBoxAnzeigen Then
                result = MsgBox(prompt:=prompt, buttons:=buttons, title:=title)
            Else
                ' Only single-answer styles can be answered automatically. A style that asks for a
                ' choice, such as YesNo, throws instead of guessing an answer.
                If MessageBoxManager.IsMsgBoxResultOkOnly(buttons) = False Then
                    Throw New NotImplementedException("Es wurde eine MsgBox unterdrückt, die auf den Anwender bezogen war, und nicht 'OkOnly' ist.")
                End If

                ' Hinweis für den Programmierer hinzufügen
                sbLoggerOutput.Insert(0, "[MsgBox suppressed] ")

                result = MsgBoxResult.Ok
            End If

            Logger.Log(MessageBoxManager.GetLogLevel(buttons), sbLoggerOutput.ToString())
            Return result
        End Function

        Private Shared Function IsMsgBoxResultOkOnly(msgBoxStyle As MsgBoxStyle) As Boolean
            Return (msgBoxStyle = MsgBoxStyle.Critical OrElse msgBoxStyle = MsgBoxStyle.Exclamation OrElse
                    msgBoxStyle = MsgBoxStyle.Information OrElse msgBoxStyle = MsgBoxStyle.OkOnly)
        End Function

        Private Shared Function GetLogLevel(msgBoxStyle As MsgBoxStyle) As LogLevel
            ' Exclamation (48) must be tested before Critical (16) because they share a bit:
            ' HasFlag(Critical) is also true for Exclamation. OkOnly (0) matches none of these
            ' tests and logs as Trace.
            If msgBoxStyle.HasFlag(MsgBoxStyle.Exclamation) Then Return LogLevel.Warn
            If msgBoxStyle.HasFlag(MsgBoxStyle.Information) OrElse msgBoxStyle.HasFlag(MsgBoxStyle.Question) Then Return LogLevel.Info
            If msgBoxStyle.HasFlag(MsgBoxStyle.Critical) Then Return LogLevel.Error

            Return LogLevel.Trace
        End Function

    End Class
End Namespace
