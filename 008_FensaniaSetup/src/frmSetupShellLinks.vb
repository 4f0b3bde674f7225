' Final setup wizard dialog: it fills its captions from the wizard resources, hides the choice
' between current-user and all-users shortcuts on load, and on completion installs links and
' registers the installation object held in Main before optionally starting the installed program.
' Cancelling only closes the dialog.
Option Explicit On
Option Strict On

Imports Nova.Tools
Imports Fensania.Setup.Installations
Imports NORROVIO.UI.Dialoge

Public Class frmSetupShellLinks
    Inherits frmNorrovioBaseDialog

    ''' <summary>
    ''' Each caption is looked up by key, and the window title uses the shared base title key.
    ''' </summary>
    Public Overrides Sub SetTexte()
        Me.Text = WizardApplication.Resources().GetString("frmSetupBase_Title")
        lblHinweisShellLinks.Text = WizardApplication.Resources().GetString("frmSetupShellLinks_lblHinweisShellLinks")
        optShellLinksUser.Text = WizardApplication.Resources().GetString("frmSetupShellLinks_optShellLinksUser")
        optShellLinksAll.Text = WizardApplication.Resources().GetString("frmSetupShellLinks_optShellLinksAll")
        lblHinweisAktionen.Text = WizardApplication.Resources().GetString("frmSetupShellLinks_lblHinweisAktionen")
        chkCreateDeskTopShellLink.Text = WizardApplication.Resources().GetString("frmSetupShellLinks_chkCreateDeskTopShellLink")
        chkOpen.Text = WizardApplication.Resources().GetString("frmSetupShellLinks_chkOpen")
        cmdComplete.Text = WizardApplication.Resources().GetString("frmSetupShellLinks_cmdComplete")
        cmdCancel.Text = WizardApplication.Resources().GetString("frmSetupShellLinks_cmdCancel")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComplete.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim gInstallation As Base = Main.GInstallation
            ' Shortcuts always go to the current user, because Load hides the option buttons that
            ' would choose otherwise.
            gInstallation.LinksOnAllUsers = False
            gInstallation.LinksOnDesktop = (chkCreateDeskTopShellLink.Checked)
            ' Links are installed before registration, so if either call throws, the later steps
            ' are skipped and the message is shown.
            gInstallation.InstallLinks()
            gInstallation.Register()
            If chkOpen.Checked = True Then
                ' The path is built by plain concatenation, so InstallLocation must already end
                ' with a separator.
                Process.Start(Main.GInstallation.InstallLocation & Main.GInstallation.ProgramExe)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            Me.Close()
        End Try
    End Sub

    Private Sub frmSetupShellLinks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetAllUsersSpecialFolder(Environment.SpecialFolder.StartMenu)

        lblHinweisShellLinks.Visible = False
        optShellLinksUser.Visible = False
        optShellLinksAll.Visible = False

        lblHinweisAktionen.Visible = True
        chkCreateDeskTopShellLink.Visible = True
        chkCreateDeskTopShellLink.Checked = False

        chkOpen.Visible = True
        chkOpen.Checked = True
    End Sub

End Class
