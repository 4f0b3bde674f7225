' Welcome page of the setup wizard, where the user picks the UI language before continuing.
' SetTexte loads the localized captions, refills the language list with a fixed set of cultures
' and preselects the entry matching the current thread's UI culture. Changing the selection
' afterwards sets the application's UI culture and calls Refresh on the installation object. Next
' moves the wizard on and Cancel exits the application. The mbLoaded flag stops selection events
' raised while the list is being filled from switching the culture.
Imports NORROVIO.UI.Dialoge

Public Class frmSetupWelcome
    Inherits frmNorrovioBaseDialog
    ''' <summary>
    ''' Flag zum Markieren, ob die ComboBox schon mit initialen Werten befüllt wurde 
    ''' und somit auf Änderungen reagieren kann
    ''' </summary>
    ''' <remarks>Siehe Bug 3223</remarks>
    Private mbLoaded As Boolean

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Application.[Exit]()
    End Sub


    Public Overrides Sub SetTexte()
        Me.Text = WizardApplication.Resources.GetString("frmSetupBase_Title")
        Me.lblWelcome.Text = WizardApplication.Resources.GetString("frmSetupWelcome_lblWelcome")
        Me.lblHint.Text = WizardApplication.Resources.GetString("frmSetupWelcome_lblHint")
        Me.lblComboBox.Text = WizardApplication.Resources.GetString("frmSetupWelcome_lblComboBox")
        Me.grpLanguage.Text = WizardApplication.Resources.GetString("frmSetupWelcome_grpLanguage")
        Me.cmdCancel.Text = WizardApplication.Resources.GetString("frmSetupWelcome_cmdCancel")
        Me.cmdNext.Text = WizardApplication.Resources.GetString("frmSetupWelcome_cmdNext")
        ' Laden der möglichen Sprachen, die der Benutzer als UI-Sprache auswählen kann.
        mbLoaded = False
        ' Clearing and adding items can raise SelectedIndexChanged, which is why mbLoaded is reset
        ' just before.
        Me.cboLanguage.Items.Clear()
        cboLanguage.Items.Add(New NorrovioLanguage(New System.Globalization.CultureInfo(1031))) ' German
        cboLanguage.Items.Add(New NorrovioLanguage(New System.Globalization.CultureInfo(1033))) ' English
        cboLanguage.Items.Add(New NorrovioLanguage(New System.Globalization.CultureInfo(1040))) ' Italian
        cboLanguage.Items.Add(New NorrovioLanguage(New System.Globalization.CultureInfo(1036))) ' French
        cboLanguage.Items.Add(New NorrovioLanguage(New System.Globalization.CultureInfo(3082))) ' Spain (Mono knows no 1034)
        cboLanguage.Items.Add(New NorrovioLanguage(New System.Globalization.CultureInfo(4))) ' Simplified Chinese
        cboLanguage.Items.Add(New NorrovioLanguage(New System.Globalization.CultureInfo(1055))) ' Turkish

        ' Vorauswahl treffen; die aktuelle UI-Sprache ist maßgeblich
        For Each lang As NorrovioLanguage In cboLanguage.Items
            ' Comparison is by exact LCID, so a UI culture that matches none of the listed entries
            ' leaves no item selected.
            If lang.Culture.LCID = System.Threading.Thread.CurrentThread.CurrentUICulture.LCID Then
                cboLanguage.SelectedItem = lang
                Exit For
            End If
        Next
        mbLoaded = True
    End Sub


    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Main.gApp.Wizard.GoToStep(2)
    End Sub

    Private Sub cboLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLanguage.SelectedIndexChanged
        If mbLoaded Then
            ' The cast holds because SetTexte adds only NorrovioLanguage items; this runs only
            ' after SetTexte has finished filling the list and set mbLoaded.
            Main.gApp.UICulture = CType(cboLanguage.SelectedItem, NorrovioLanguage).Culture
            Main.gInstallation.Refresh()
        End If
    End Sub
End Class
