' Runs the update in three chained phases on an UpdateProcess built over the current file list.
' Execute starts the downloads. DownloadsFinished starts unpacking, ZipsFinished starts the
' installations, and InstallationsFinished stores the report and moves the wizard to its last
' page. Each phase change first sends a DoRequest notification. Progress events are run on the
' form's thread through Invoke. They update the list icons and the progress bar, and
' _downloadsCompleted switches the icon handling from the download phase to the unpack phase.
Imports Nova.ApplicationUpdate.Actions.Base

Public Class frmUpdateStep3

    ''' <summary>
    ''' WithEvents ties the Handles clauses below to whatever process this field holds, so assigning
    ''' Nothing later detaches them.
    ''' </summary>
    Private WithEvents mProcess As UpdateProcess
    ''' <summary>
    ''' False during downloads and True from DownloadsFinished on; ChangePercentage reads it to pick
    ''' between percentage icons and the struck-through icon.
    ''' </summary>
    Private _downloadsCompleted As Boolean
    '----------------------------------------------------------------------------------
    Public Sub Execute()

        Application.Current().DoRequest("DownloadBegin")

        ' Relies on Application.Current().FileList having been filled in step 1.
        Me.mProcess = New UpdateProcess(Application.Current().FileList)
        Me.mProcess.Downloads.Execute()


    End Sub

    '----------------------------------------------------------------------------------
    Protected Overrides Sub SetTexte()
        If Not Application.Current() Is Nothing Then
            MyBase.SetTexte()
            With Application.Current().Customization
                Me.cmdStep2.Text = .GetString("frmUpdateStep3_Back")
                Me.cmdStep4.Text = .GetString("frmUpdateStep3_Report")
            End With
            Me.FileListControl.SetTexte()
        End If
    End Sub


    '----------------------------------------------------------------------------------
    Private Sub frmUpdateStep3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Application.Current() Is Nothing Then Return
            Me.FileListControl.FileList = Application.Current().FileList
            Me._downloadsCompleted = False
            ' Back stays disabled while the update runs and is only re-enabled if loading throws.
            Me.cmdStep2.Enabled = False
        Catch ex As Exception
            Me.cmdStep2.Enabled = True
            Application.Current().DoRequest("UpdateError")
            MsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    Private Sub cmdStep2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStep2.Click
        Application.Current().Wizard.GoToStep(2)
    End Sub

    '----------------------------------------------------------------------------------
    ' Downloads fertig
    '----------------------------------------------------------------------------------
    Private Sub mProcess_DownloadsFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles mProcess.DownloadsFinished
        ' The flag is set before unpacking starts, so that the progress events raised by the zips
        ' are already treated as the unpack phase.
        Try
            'Beim Zip darf der Fortschritt nicht verändert werden.
            Me._downloadsCompleted = True

            Application.Current().DoRequest("DownloadComplete")

            'Alle Zips starten 
            Me.mProcess.Zips.Execute()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    ' Entpacken fertig
    '----------------------------------------------------------------------------------
    Private Sub mProcess_ZipsFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles mProcess.ZipsFinished
        Try
            Application.Current().DoRequest("UnzipComplete")

            'Alle Aktionen starten
            Me.mProcess.Installations.Execute()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    ' Installationen fertig
    '----------------------------------------------------------------------------------
    Private Sub mProcess_InstallationsFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles mProcess.InstallationsFinished
        Try
            ' The report is copied before the process reference is cleared, because clearing it
            ' also stops further event handling.
            Application.Current().Report = Me.mProcess.Report
            Me.mProcess = Nothing
            Application.Current().DoRequest("UpdateComplete")
            ' GoLast runs through Invoke, so the page change happens on the thread that owns the
            ' form.
            Me.Invoke(New Wizard.Wizard.GoDelegate(AddressOf Application.Current().Wizard.GoLast))
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    '----------------------------------------------------------------------------------
    Private Sub mProcess_PercentageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mProcess.PercentageChanged
        ' The sender is passed on as the FileAction argument, and Invoke waits until the list has
        ' been updated.
        Me.Invoke(New ChangePercentageDelegate(AddressOf ChangePercentage), New Object() {sender})
    End Sub

    '----------------------------------------------------------------------------------
    Private Sub ChangePercentage(ByVal pAction As FileAction)
        Try
            ' Looks up the list item by the action's file; if no item matches, the event changes
            ' nothing.
            Dim lItem As System.Windows.Forms.ListViewItem = Me.FileListControl(pAction.File)
            If Not lItem Is Nothing Then
                If Me._downloadsCompleted Then
                    'Beim Zippen wird es einfach durchgestrichen
                    lItem.ImageIndex = 3
                    ' Processes pending messages so the changed icon can be painted during
                    ' unpacking.
                    System.Windows.Forms.Application.DoEvents()
                Else
                    ' Cases are checked in order: a Percentage of 100 gives icon 2, 0 to 2 gives
                    ' icon 0, and e.g. 50 gives icon 1.
                    Select Case pAction.Percentage
                        Case 100
                            lItem.ImageIndex = 2
                        Case Is <= 2
                            lItem.ImageIndex = 0
                        Case Else
                            lItem.ImageIndex = 1
                    End Select
                    ' The bar shows the overall download percentage, not the percentage of the
                    ' single file.
                    Me.ProgressBar.Value = Me.mProcess.Downloads.Percentage
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Delegate Sub ChangePercentageDelegate(ByVal pAction As FileAction)

End Class
