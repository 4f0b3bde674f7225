' Base window for the update wizard steps; on Load, ReadData styles the form, highlights the
' current step and shows the application's file version and last-write date, but only when
' Application.Current is set. Texts, colors, fonts and images all come from Customization keys
' prefixed "frmUpdateBase_". Help and privacy links keep "file|topic" in their Tag:
' GetHelpFileName resolves the file beside gApp.Environment.Location, and ShowHelp opens the
' topic. The info link keeps a target string that ShowInfo hands to Process.Start, and each icon
' click goes to the same routine as its link.
Imports System.IO
Imports System.Runtime.CompilerServices
Imports Nova.ApplicationUpdate.Extensions

Public Class frmUpdateBase
    ''' <summary>
    ''' Overridable so derived step forms can restyle; it must run before SetMenue, because it gives
    ''' every menu step the base MenuStepColor and SetMenue then recolors only the current one.
    ''' </summary>
    Protected Overridable Sub SetTexte()
        If Not Application.Current Is Nothing Then
            With Application.Current.Customization
                'Form
                Me.Icon = .GetIcon("frmUpdateBase_TitleIcon")
                Me.Text = .GetString("frmUpdateBase_Title")
                Me.BackColor = .GetColor("frmUpdateBase_BackColor")

                Me.InfoTableLayoutPanel.BackgroundImage = .GetImage("frmUpdateBase_Logo")

                'Main - Labels
                For Each lblAll As Label In Me.pnlStep.Controls.OfType(Of Label)
                    ' Only labels directly in pnlStep.Controls are resized, not labels nested in
                    ' child containers; the size arrives as a customization string and
                    ' GetChangedFont applies it to the "Size" property.
                    lblAll.Font = lblAll.Font.GetChangedFont("Size", .GetString("frmUpdateBase_ContentTextSize"))
                    lblAll.ForeColor = .GetColor("frmUpdateBase_ContentTextColor")
                Next

                ' The font family is applied to every control GetAllControls returns, and an empty
                ' or missing family string leaves the existing fonts untouched.
                For Each current As Control In Me.GetAllControls
                    If Not String.IsNullOrEmpty(.GetString("frmUpdateBase_FontFamily")) Then _
                        current.Font = current.Font.GetChangedFont("FontFamily", .GetString("frmUpdateBase_FontFamily"))
                Next

                'HEADER
                'Labels
                lblAnwendungsversion.ForeColor = .GetColor("frmUpdateBase_HeaderTextColor")
                AnwendungsdatumLabel.ForeColor = lblAnwendungsversion.ForeColor
                lblVersion.ForeColor = .GetColor("frmUpdateBase_HeaderTextColorVariables")
                lblLastWrite.ForeColor = .GetColor("frmUpdateBase_HeaderTextColorVariables")
                'Panels
                InfoTableLayoutPanel.BackColor = .GetColor("frmUpdateBase_HeaderColor")
                pnlLine.BackColor = .GetColor("frmUpdateBase_HeaderLineColor")
                'MENU
                pnlMenu.BackColor = .GetColor("frmUpdateBase_MenuColor")
                'FUNCTIONS
                'Help
                lnkHilfe.LinkColor = .GetColor("frmUpdateBase_HelpLinkColor")
                lnkHilfe.ActiveLinkColor = .GetColor("frmUpdateBase_HelpActiveLinkColor")
                ' The Tag is split later: for "a.chm|start", GetHelpFileName uses "a.chm" and
                ' ShowHelp uses "start".
                lnkHilfe.Tag = .GetString("frmUpdateBase_HelpHelpFileName") & "|" & .GetString("frmUpdateBase_HelpHelpTopic")
                ' The link, and its icon below, are shown only if the help file exists in the
                ' application directory.
                lnkHilfe.Visible = GetHelpFileName(lnkHilfe.Tag) IsNot Nothing
                picHelp.Image = .GetImage("frmUpdateBase_HelpIcon")
                picHelp.Visible = lnkHilfe.Visible

                'Privacy
                lnkDatenschutz.LinkColor = .GetColor("frmUpdateBase_PrivacyLinkColor")
                lnkDatenschutz.ActiveLinkColor = .GetColor("frmUpdateBase_PrivacyActiveLinkColor")
                lnkDatenschutz.Tag = .GetString("frmUpdateBase_PrivacyHelpFileName") & "|" & .GetString("frmUpdateBase_PrivacyHelpTopic")
                lnkDatenschutz.Visible = GetHelpFileName(lnkDatenschutz.Tag) IsNot Nothing
                picPrivacy.Image = .GetImage("frmUpdateBase_PrivacyIcon")
                picPrivacy.Visible = lnkDatenschutz.Visible

                'Info
                lnkInfo.LinkColor = .GetColor("frmUpdateBase_InfoLinkColor")
                lnkInfo.ActiveLinkColor = .GetColor("frmUpdateBase_InfoActiveLinkColor")
                lnkInfo.Tag = .GetString("frmUpdateBase_InfoHref")
                ' The Tag may be Nothing when the key yields no string, so this is checked before
                ' its length.
                lnkInfo.Visible = lnkInfo.Tag IsNot Nothing AndAlso CStr(lnkInfo.Tag).Length > 0
                picInfo.Image = .GetImage("frmUpdateBase_InfoIcon")
                picInfo.Visible = lnkInfo.Visible

                'Labels
                lblAnwendungsversion.Text = .GetString("frmUpdateBase_Version")
                AnwendungsdatumLabel.Text = .GetString("frmUpdateBase_Datum")
                'MENU
                lblMenueStep1.Text = .GetString("frmUpdateBase_MenuStep1")
                ' Every step starts with the same base color; the highlight is added afterwards by
                ' SetMenue.
                lblMenueStep1.ForeColor = .GetColor("frmUpdateBase_MenuStepColor")
                lblMenueStep2.Text = .GetString("frmUpdateBase_MenuStep2")
                lblMenueStep2.ForeColor = .GetColor("frmUpdateBase_MenuStepColor")
                lblMenueStep3.Text = .GetString("frmUpdateBase_MenuStep3")
                lblMenueStep3.ForeColor = .GetColor("frmUpdateBase_MenuStepColor")
                lblMenueStep4.Text = .GetString("frmUpdateBase_MenuStep4")
                lblMenueStep4.ForeColor = .GetColor("frmUpdateBase_MenuStepColor")
                'FUNKTIONEN
                'Labels
                lnkInfo.Text = .GetString("frmUpdateBase_lnkInfo")
                lnkDatenschutz.Text = .GetString("frmUpdateBase_lnkDatenschutz")
                lnkHilfe.Text = .GetString("frmUpdateBase_lnkHilfe")
            End With
        End If
    End Sub

    ''' <summary>
    ''' SetTexte precedes SetMenue so the current-step color is not overwritten by the base color.
    ''' </summary>
    Protected Overridable Sub ReadData()
        If Not Application.Current Is Nothing Then
            SetTexte()
            SetMenue()

            With Application.Current.Context.ApplicationVersion
                lblVersion.Text = .FileVersion
                ' The date is the application file's last write time, formatted with the current
                ' culture's short date pattern.
                lblLastWrite.Text = File.GetLastWriteTime(.FileName).ToShortDateString()
            End With
        End If
    End Sub

    Private Sub frmUpdateBase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReadData()
    End Sub

    Private Sub SetMenue()
        ' CurrentStepIndex counts from 1; any index outside 1 to 4 leaves all four steps in the
        ' base color.
        Dim oColor As Color = gApp.Customization.GetColor("frmUpdateBase_MenuStepColorCurrent")

        Select Case gApp.Wizard.CurrentStepIndex
            Case 1
                lblMenueStep1.ForeColor = oColor
            Case 2
                lblMenueStep2.ForeColor = oColor
            Case 3
                lblMenueStep3.ForeColor = oColor
            Case 4
                lblMenueStep4.ForeColor = oColor
        End Select
    End Sub

    'Hilfefunktionen
    Private Sub ShowHelp(pTag As Object)
        ' The topic is the second "|"-separated segment of the Tag.
        Dim Topic As String = CStr(pTag).Split("|".ToCharArray())(1)

        Cursor.Current = Cursors.WaitCursor
        ' lnkHilfe serves as the parent control for both the help and the privacy topic.
        Help.ShowHelp(lnkHilfe, GetHelpFileName(pTag), HelpNavigator.Topic, Topic)
    End Sub

    Private Sub ShowInfo()
        Cursor.Current = Cursors.WaitCursor
        ' The Tag string goes straight to Process.Start, which opens it through the shell.
        Process.Start(CStr(lnkInfo.Tag))

    End Sub

    Private Function GetHelpFileName(pTag As Object) As String
        ' Despite its name, this variable holds the first segment, the help file name.
        Dim Topic As String = CStr(pTag).Split("|".ToCharArray())(0)
        Dim MyPath As String = Path.GetDirectoryName(gApp.Environment.Location) & "\" & Topic

        If System.IO.File.Exists(MyPath) Then
            Return "file:///" & MyPath.Replace("\", "/")
        Else
            Return Nothing
        End If
    End Function

    Private Sub lnkInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkInfo.LinkClicked
        ShowInfo()
    End Sub

    Private Sub lnkHilfe_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHilfe.LinkClicked
        ShowHelp(lnkHilfe.Tag)
    End Sub

    Private Sub lnkDatenschutz_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDatenschutz.LinkClicked
        ShowHelp(lnkDatenschutz.Tag)
    End Sub

    ''' <summary>
    ''' Each icon click routes to the same help routine as its matching link, so both always open
    ''' the same topic.
    ''' </summary>
    Private Sub picPrivacy_Click(sender As Object, e As EventArgs) Handles picPrivacy.Click
        ShowHelp(lnkDatenschutz.Tag)
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        ShowHelp(lnkHilfe.Tag)
    End Sub

    Private Sub picInfo_Click(sender As Object, e As EventArgs) Handles picInfo.Click
        ShowInfo()
    End Sub


End Class
