Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace DriveControl

    ''' <summary>The application defaults of a load: type 0, the default, stands for Allgemein.</summary>
    Public Class NORROVIOAppsTests

        <Fact>
        Public Sub CurrentAppDefaults_OfTypeZeroAreTheGeneralLoads()
            Dim apps As New NORROVIOApps(0)

            Assert.Same(apps.AppFormType(Applikation.Allgemein), apps.CurrentAppDefaults)
        End Sub

    End Class

End Namespace
