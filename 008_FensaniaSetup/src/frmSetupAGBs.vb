' Shows the terms of use as one step of a setup wizard, with accept and decline choices that
' decide where the Next button leads. Accepting moves the wizard to step 3, declining ends the
' application, and Back returns to step 1. Whenever the decline choice changes, the Next button is
' enabled only if accept is checked.
Option Strict Off
Option Explicit On 


Public Class frmSetupAGBs
    Inherits NORROVIO.UI.Dialoge.frmNorrovioBaseDialog

    ''' <summary>
    ''' Takes the title, the terms text and each control caption from the wizard's resource strings,
    ''' so all visible wording comes from those keys.
    ''' </summary>
    Public Overrides Sub SetTexte()

        Me.Text = WizardApplication.Resources.GetString("frmSetupBase_Title")
        txtNutzungsbedingungen.Text = WizardApplication.Resources.GetString("AGB")
        lblNutzungsBedingungen.Text = WizardApplication.Resources().GetString("frmSetupAGBs_lblNutzungsBedingungen")
        lblBitteLesen.Text = WizardApplication.Resources.GetString("frmSetupAGBs_lblBitteLesen")
        optAccept.Text = WizardApplication.Resources.GetString("frmSetupAGBs_optAccept")
        optNotAccept.Text = WizardApplication.Resources.GetString("frmSetupAGBs_optNotAccept")
        cmdBack.Text = WizardApplication.Resources.GetString("frmSetupAGBs_cmdBack")
        cmdNext.Text = WizardApplication.Resources.GetString("frmSetupAGBs_cmdNext")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If optAccept.Checked = True Then
            gApp.Wizard.GoToStep(3)
        Else
            ' Pressing Next without accepting the terms closes the whole application instead of
            ' staying on this step.
            System.Windows.Forms.Application.Exit()
        End If
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        gApp.Wizard.GoToStep(1)
    End Sub

    Private Sub optNotAccept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotAccept.CheckedChanged
        cmdNext.Enabled = optAccept.Checked
    End Sub

    Private mbAuswahlInitialisiert As Boolean = False

    Private Sub frmSetupAGBs_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        optAccept.Focus()
        ' Activated runs each time the form becomes active, so the choice is set to decline
        ' only on the first activation and kept afterwards.
        If Not mbAuswahlInitialisiert Then
            mbAuswahlInitialisiert = True
            optNotAccept.Checked = True
            optAccept.Checked = False
        End If
    End Sub
End Class
