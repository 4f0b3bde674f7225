' Lets the user choose which setup tasks to install and where, shows the space they need against
' the free space, and moves the wizard on once the target folder passes validation. Tasks from
' gInstallation fill a checkable list, and each row's Tag holds its SetupTask, so check changes
' write straight back to the task and recompute the sums. The target path comes from the text box,
' the browse dialog or one of three radio buttons. SetNorrovioPath appends a NORROVIO folder
' unless the path already contains that name, then pushes the path into
' gInstallation.InstallLocation. Install rights and button state are checked again when the form
' is activated and whenever the path's validity changes.
Imports NORROVIO.UI.Dialoge
Imports NORROVIO.DriveControl
Imports Nova.Setup
Imports Nova.UI
Imports Ionic.Zip
Imports Nova.Utility
Imports Nova.Tools
Imports System.IO

Public Class frmSetupOptions
    Inherits frmNorrovioBaseDialog

    ''' <summary>
    ''' Set to True only at the end of Load. The ItemCheck and PathChanged handlers do nothing while
    ''' it is False, so the Checked values assigned while the list is filled are not taken as user
    ''' changes.
    ''' </summary>
    Private mbLoaded As Boolean
    Private mCurrentTask As SetupTask
    ''' <summary>
    ''' Folder restored when switching back to the free or network option. It is copied from
    ''' _originalPath only while the current path lies outside Program Files (x86), so a visit to
    ''' the Program Files option does not overwrite it.
    ''' </summary>
    Private _rememberedFolder As String
    ''' <summary>
    ''' Last folder picked in the browse dialog outside Program Files (x86), stored without the
    ''' NORROVIO suffix.
    ''' </summary>
    Private _originalPath As String

    Private Const NorrovioFolderZusatz As String = "NORROVIO"

#Region "UI Properties"


    ''' <summary>
    ''' Set all Texts for the Form and Controls
    ''' </summary>
    Public Overrides Sub SetTexte()

        Me.Text = WizardApplication.Resources.GetString("frmSetupBase_Title")
        ' Infos
        Me.lblVerzeichnis.Text = WizardApplication.Resources.GetString("frmSetupOptions_lblVerzeichnis")
        Me.lblZielverzeichnis.Text = WizardApplication.Resources.GetString("frmSetupOptions_lblZielverzeichnis")
        Me.fraZielverzeichnis.Text = WizardApplication.Resources.GetString("frmSetupOptions_fraZielverzeichnis")
        Me.lblRechte.Text = WizardApplication.Resources.GetString("frmSetupOptions_lblRechte")
        Me.lblInfo.Text = WizardApplication.Resources.GetString("frmSetupOptions_lblInfo")
        Me.lblSpeicherBedarfInfo.Text = WizardApplication.Resources.GetString("frmSetupOptions_lblSpeicherBedarfInfo")
        Me.lblVerfuegbarInfo.Text = WizardApplication.Resources.GetString("frmSetupOptions_lblVerfuegbarInfo")
        Me.cmdBack.Text = WizardApplication.Resources.GetString("frmSetupOptions_cmdBack")
        Me.cmdInstall.Text = WizardApplication.Resources.GetString("frmSetupOptions_cmdInstall")

        Me.colName.Text = WizardApplication.Resources.GetString("frmSetupOptions_colName")
        Me.colSpace.Text = WizardApplication.Resources.GetString("frmSetupOptions_colSpace")

        Me.FreiWaehlbarerOrdnerRadioButton.Text = WizardApplication.Resources.GetString("frmSetupOptions_FreiWaehlbarerOrdnerRadioButton")
        Me.ProgrammeOrdnerRadioButton.Text = WizardApplication.Resources.GetString("frmSetupOptions_ProgrammeOrdnerRadioButton")
        Me.NetzwerkOrdnerRadioButton.Text = WizardApplication.Resources.GetString("frmSetupOptions_NetzwerkOrdnerRadioButton")

        txtVerzeichnis.Message = WizardApplication.Resources.GetString("frmSetupOptions_WrongPathMessage")
        txtVerzeichnis.HighlightColor = Color.FromArgb(25, 114, 131)

    End Sub


    ''' <summary>
    ''' Only visible tasks get a row. Rows for tasks that must be installed are shown in grey.
    ''' </summary>
    Private Sub LoadTasksIntoList()

        For Each t As SetupTask In gInstallation.Items.Tasks

            If t.Visible Then

                ' Set Install Size
                t.Size.KiloByte = Me.Required()

                Dim lvw As ListViewItem = Me.lvwTasks.Items.Add(t.Name)

                lvw.SubItems.Add(t.Size.ToString)
                lvw.SubItems.Add(t.Description)
                ' Setting Checked raises ItemCheck, which is ignored here because mbLoaded is
                ' still False.
                lvw.Checked = t.Install
                lvw.Tag = t

                lvw.BackColor = CType(IIf(t.MustInstall, Color.Gainsboro, Color.White), Color)

            End If

        Next

        SetSums()

    End Sub

    ''' <summary>
    ''' When the installation is not installable, it shows a warning with the drive name on every
    ''' call, including each check change, and blanks the free-space label. Free space is shown only
    ''' for a non-empty valid path.
    ''' </summary>
    Private Sub SetSums()

        Me.cmdInstall.Enabled = gInstallation.IsInstallable

        Me.lblSpeicherBedarf.Text = gInstallation.Required.ToString

        If Me.cmdInstall.Enabled = False Then
            MsgBox(WizardApplication.Resources.GetString("frmSetupOptions_MsgNotInstallable") & " " & gInstallation.Drive, MsgBoxStyle.Exclamation)
            Me.lblVerfuegbar.Text = ""
            Exit Sub
        End If


        If IsValidPath(Me.txtVerzeichnis.Text) AndAlso String.IsNullOrEmpty(Me.txtVerzeichnis.Text) = False Then
            Me.lblVerfuegbar.Text = gInstallation.Free.ToString
        Else
            Me.lblVerfuegbar.Text = ""
        End If

    End Sub


    ''' <summary>
    ''' Sums the uncompressed sizes of all archive entries and converts bytes to KB. For example,
    ''' entries of 2048 and 1024 bytes give 3. The Return inside the Using blocks still disposes the
    ''' zip and its stream.
    ''' </summary>
    Private Function Required() As Double

        Dim d As Double

        Using zipStream = WizardApplication.GetZipStream()
            Using zip As ZipFile = ZipFile.Read(zipStream)
                For Each e As ZipEntry In zip.Entries
                    d += e.UncompressedSize
                Next

                Return (d / 1024)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Without gInstallation, only the path's validity decides. Otherwise the install button needs
    ''' permission, install capability and a valid path. The rights warning shows only for a
    ''' non-empty path where installing is not possible.
    ''' </summary>
    Private Sub SetRights()

        If gInstallation Is Nothing Then
            cmdInstall.Enabled = txtVerzeichnis.Valid
            Me.lblRechte.Visible = False
            Exit Sub
        End If

        Me.cmdInstall.Enabled = gInstallation.IsAllowed And gInstallation.CanInstall And Me.txtVerzeichnis.Valid

        If String.IsNullOrEmpty(Me.txtVerzeichnis.Text) Then
            Me.lblRechte.Visible = False
            Exit Sub
        End If
        Me.lblRechte.Visible = Not gInstallation.CanInstall

    End Sub


#End Region

#Region "UI Controll Changed"


    ''' <summary>
    ''' The dialog starts at the current path. A pick outside Program Files (x86) is kept raw in
    ''' _originalPath before the NORROVIO suffix is added, so it can be restored after switching
    ''' options.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim fdd As New FolderBrowserDialog
        Dim dr As DialogResult

        fdd.SelectedPath = Me.txtVerzeichnis.Text

        dr = fdd.ShowDialog(Me)

        If dr = Windows.Forms.DialogResult.OK Then

            If Not fdd.SelectedPath.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) Then
                _originalPath = fdd.SelectedPath
            End If

            SetNorrovioPath(fdd.SelectedPath, sender, e)

        End If

    End Sub

    Private Sub SetNorrovioPath(selectedPath As String, sender As Object, e As EventArgs)
        ' This is a case-sensitive substring test, so "D:\Apps" becomes "D:\Apps\NORROVIO" but
        ' "D:\NORROVIOData" is kept as is. It also stops a remembered path from getting "NORROVIO" appended
        ' twice.
        If Not selectedPath.Contains(NorrovioFolderZusatz) Then
            selectedPath = GetNorrovioPath(selectedPath)
        End If

        txtVerzeichnis.Text = selectedPath

        ' Called directly so that InstallLocation, free space and rights follow the new path at
        ' once. Before Load completes, the handler does nothing.
        Me.txtVerzeichnis_PathChanged(sender, e)

        ' Setting Checked raises CheckedChanged, which calls SetNorrovioPath again. The nested call
        ' finds the wanted button already checked, so it changes nothing. A free folder inside
        ' Program Files (x86) moves to the Program Files option. A network folder inside it falls
        ' back to the free option.
        If FreiWaehlbarerOrdnerRadioButton.Checked AndAlso txtVerzeichnis.Text.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) Then
            ProgrammeOrdnerRadioButton.Checked = True
        ElseIf ProgrammeOrdnerRadioButton.Checked AndAlso txtVerzeichnis.Text.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) Then
            ProgrammeOrdnerRadioButton.Checked = True
        ElseIf NetzwerkOrdnerRadioButton.Checked AndAlso Not txtVerzeichnis.Text.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) Then
            NetzwerkOrdnerRadioButton.Checked = True
        Else
            FreiWaehlbarerOrdnerRadioButton.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Path.Combine adds a separator only when one is needed, so "D:\" gives "D:\NORROVIO".
    ''' </summary>
    Private Function GetNorrovioPath(selectedPath As String) As String
        Return Path.Combine(selectedPath, NorrovioFolderZusatz)
    End Function

    ''' <summary>
    ''' Checks rights again each time the form becomes active.
    ''' </summary>
    Private Sub frmSetupOptions_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.SetRights()

    End Sub

    ''' <summary>
    ''' The path starts empty, and mbLoaded is set only after the list is filled, so events raised
    ''' during filling are ignored.
    ''' </summary>
    Private Sub frmSetupOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.txtVerzeichnis.Text = ""

        Me.LoadTasksIntoList()
        Me.mbLoaded = True
    End Sub

#End Region

#Region "lvwTasks"

    ''' <summary>
    ''' ItemCheck fires before the state changes, so forcing NewValue to Checked cancels unchecking
    ''' a mandatory task. CInt maps Unchecked to 0 and Checked to 1. CBool turns 0 into False and
    ''' any other value into True, so Indeterminate (2) also counts as install.
    ''' </summary>
    Private Sub lvwTasks_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwTasks.ItemCheck

        If mbLoaded Then

            Dim lvw As ListViewItem = Me.lvwTasks.Items(e.Index)

            Me.mCurrentTask = CType(lvw.Tag, SetupTask)

            If Me.mCurrentTask.MustInstall Then
                e.NewValue = System.Windows.Forms.CheckState.Checked
            End If

            Me.mCurrentTask.Install = CBool(CInt(e.NewValue))

            SetSums()

        End If

    End Sub

    Private Sub lvwTasks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwTasks.SelectedIndexChanged

    End Sub


#End Region

#Region "Buttons"

    ''' <summary>
    ''' Two checks run before moving on: the path must pass IsValidPath and must be rooted. An empty
    ''' path exits silently. A non-empty failing path shows the wrong-path message with the quoted
    ''' path in place of '{0}'. Only then is the install type read from the radio buttons and the
    ''' wizard sent to step 4.
    ''' </summary>
    Private Sub cmdInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstall.Click

        If IsValidPath(txtVerzeichnis.Text) Then
            Dim s As String = Path.GetPathRoot(txtVerzeichnis.Text)

        ElseIf String.IsNullOrEmpty(Me.txtVerzeichnis.Text) = False Then
            MsgBox(Replace(WizardApplication.Resources.GetString("frmSetupOptions_WrongPathMessage"), "{0}", "'" & txtVerzeichnis.Text & "'"), MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            Exit Sub
        End If

        If (Path.IsPathRooted(txtVerzeichnis.Text)) Then
            Dim s As String = Path.GetPathRoot(txtVerzeichnis.Text)

        ElseIf String.IsNullOrEmpty(Me.txtVerzeichnis.Text) = False Then
            MsgBox(String.Format(WizardApplication.Resources.GetString("frmSetupOptions_WrongPathMessage"), "'" & txtVerzeichnis.Text & "'"), MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            Exit Sub
        End If

        gApp.InstallType = GetInstallType()

        gApp.Wizard.GoToStep(4)

    End Sub

    ''' <summary>
    ''' Checks the buttons in a fixed order and throws UnknownControlStateException if none is
    ''' checked.
    ''' </summary>
    Public Function GetInstallType() As InstallType

        Select Case True
            Case Me.FreiWaehlbarerOrdnerRadioButton.Checked
                Return InstallType.FreiWaehlbarerOrdner
            Case Me.NetzwerkOrdnerRadioButton.Checked
                Return InstallType.NetzwerkOrdner
            Case Me.ProgrammeOrdnerRadioButton.Checked
                Return InstallType.ProgrammeOrdner
            Case Else
                Throw New UnknownControlStateException(String.Format("Unknown Control State: '{0}' / '{1}' / '{2}' must be checked", NameOf(FreiWaehlbarerOrdnerRadioButton), NameOf(ProgrammeOrdnerRadioButton), NameOf(NetzwerkOrdnerRadioButton)))
        End Select

    End Function

    ''' <summary>
    ''' Goes back to wizard step 2. The chosen path and the task checks are not reset here.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        gApp.Wizard.GoToStep(2)
    End Sub

#End Region

#Region "txtVerzeichnis"

    ''' <summary>
    ''' Every change after Load is written to gInstallation.InstallLocation, even an invalid one.
    ''' Free space and rights are refreshed only for a valid path. Exceptions are published through
    ''' ExceptionHandler instead of leaving the event handler.
    ''' </summary>
    Private Sub txtVerzeichnis_PathChanged(sender As Object, e As EventArgs) Handles txtVerzeichnis.PathChanged
        Try
            If mbLoaded Then

                gInstallation.InstallLocation = txtVerzeichnis.Text

                If IsValidPath(txtVerzeichnis.Text) Then
                    lblVerfuegbar.Text = gInstallation.Free.ToString
                    SetRights()
                End If
            End If
        Catch ex As Exception

            Dim eH As New ExceptionHandler(ex)
            eH.Publish()

        End Try

    End Sub

    ''' <summary>
    ''' Keeps the install button and rights label in step with the text box's own validity flag.
    ''' </summary>
    Private Sub txtVerzeichnis_ValidChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerzeichnis.ValidChanged
        SetRights()
    End Sub

    Private Sub lblRechte_Click(sender As Object, e As EventArgs) Handles lblRechte.Click

    End Sub

    ''' <summary>
    ''' Shared by the three buttons and run for each button whose state changes, so one switch can
    ''' run it more than once. It acts on the current checked state, not on sender. The Program
    ''' Files option makes the path read-only.
    ''' </summary>
    Private Sub OrdnerAuswahlRadioButtons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FreiWaehlbarerOrdnerRadioButton.CheckedChanged, NetzwerkOrdnerRadioButton.CheckedChanged, ProgrammeOrdnerRadioButton.CheckedChanged
        Me.txtVerzeichnis.ReadOnly = Me.ProgrammeOrdnerRadioButton.Checked

        ' Example: with "D:\Apps\NORROVIO" shown, switching to Program Files first stores
        ' "D:\Apps" here, then shows "<Program Files (x86)>\NORROVIO". Switching back skips this
        ' step because the path is inside Program Files (x86), so "D:\Apps\NORROVIO" is restored.
        If Not txtVerzeichnis.Text.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) Then
            ' Remember path
            _rememberedFolder = _originalPath
        End If

        Select Case True
            Case Me.FreiWaehlbarerOrdnerRadioButton.Checked, Me.NetzwerkOrdnerRadioButton.Checked
                ' Restore last path (if any)
                If (Not String.IsNullOrEmpty(_rememberedFolder)) Then
                    SetNorrovioPath(_rememberedFolder, sender, e)
                Else
                    ' With nothing remembered, the free and network options start from an empty
                    ' path.
                    Me.txtVerzeichnis.Text = ""
                End If
            Case Me.ProgrammeOrdnerRadioButton.Checked
                Dim programmeOrdner As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
                ' A path already under Program Files (x86) is kept. Otherwise the default is
                ' "<Program Files (x86)>\NORROVIO".
                Dim neuerPfad = If(txtVerzeichnis.Text.Contains(programmeOrdner), txtVerzeichnis.Text, GetNorrovioPath(programmeOrdner))
                SetNorrovioPath(neuerPfad, sender, e)
            Case Else
                Throw New UnknownControlStateException(String.Format("Unknown Control State: '{0}' / '{1}' / '{2}' must be checked", NameOf(FreiWaehlbarerOrdnerRadioButton), NameOf(ProgrammeOrdnerRadioButton), NameOf(NetzwerkOrdnerRadioButton)))
        End Select

    End Sub

#End Region

End Class
