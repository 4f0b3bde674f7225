Imports Fensania.Setup

Namespace Setup

    ''' <summary>
    ''' The setup's globals as Sub Main sets them (without showing the wizard), installing into a fresh
    ''' temporary folder.
    ''' </summary>
    Friend Module SetupScene
        Friend Function NewInstallation() As Installations.Base
            If Fensania.Setup.Main.gApp Is Nothing Then Fensania.Setup.Main.gApp = New WizardApplication
            Fensania.Setup.Main.gInstallation = Installations.Base.Get(2007)
            Fensania.Setup.Main.gInstallation.InstallLocation = IO.Path.Combine(IO.Path.GetTempPath(), "setup008_" & Guid.NewGuid().ToString("N"))
            Return Fensania.Setup.Main.gInstallation
        End Function
    End Module

End Namespace
