Imports Nova.Utility
Imports Nova.UI
Imports Fensania.Setup.Installations

Module Main
    Public gApp As WizardApplication
    Public gInstallation As Installations.Base

    Sub Main()
        Try
            Application.EnableVisualStyles()

            'Wird benötigt damit kein Fehler beim Öffnen Watermark kommt:
            Using ctrl As New DateTextBox
            End Using

            gApp = New WizardApplication
            gInstallation = Installations.Base.Get(2007)

            ' An uninstall not started as a self copy calls SelfCopy and ends this process. A self
            ' copy takes its install path from the norrovio_installpath variable.
            If WizardApplication.IsUninstall = True Then

                If WizardApplication.IsSelfCopy = True Then
                    gInstallation.InstallLocation = Environment.GetEnvironmentVariable("norrovio_installpath").ToString()
                Else
                    'Für die Fehlersuche!
                    If System.Diagnostics.Debugger.IsAttached = False Then
                        gApp.SelfCopy()
                        'bye now
                        End
                    End If
                End If
            End If

            gApp.Wizard.Start()

        Catch ex As Exception
            Dim exHandler As ExceptionHandler = New ExceptionHandler(ex)
            exHandler.Publish()
        End Try
    End Sub

    ''' <summary>
    ''' pintMaxLength must be at least 4. For a 50-character path and a limit of 20, the first 16
    ''' characters plus " ..." give 20.
    ''' </summary>
    Public Function GetShortenedPath(ByVal pstrOriginalPath As String, ByVal pintMaxLength As Integer) As String
        If pstrOriginalPath.Length > pintMaxLength Then
            Return pstrOriginalPath.Substring(0, pintMaxLength - 4) & " ..."
        Else
            Return pstrOriginalPath
        End If
    End Function
End Module

Public Class NORROVIOVersion
    Public Const Version = "4.2"
End Class
