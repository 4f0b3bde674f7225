''' <summary>
''' Handles the first wizard page: it greets the user and fetches the list of files to update.
''' SetTexte fills the buttons and builds the welcome label from six customization strings separated
''' by blank lines, then trims it and replaces every "{prg}" with the context's application name; it
''' does nothing while Application.Current() is Nothing. Cancel disposes the form and ends the whole
''' application. Next shows the wait cursor, calls RequestSetting, and reads the file list through a
''' FileListWebReader built on gApp.Context, storing it in gApp.FileList. An empty list jumps
''' straight to step 4; otherwise the wizard goes on to step 2.
''' </summary>
Public Class frmUpdateStep1


    '----------------------------------------------------------------------------------
    Protected Overrides Sub SetTexte()
        If Not Application.Current() Is Nothing Then
            MyBase.SetTexte()

            With Application.Current().Customization

                Me.cmdAbbrechen.Text = .GetString("frmUpdateStep1_Cancel")
                Me.cmdStep2.Text = .GetString("frmUpdateStep1_Next")

                Me.lblWillkommen.Text = .GetString("frmUpdateStep1_Welcome") & vbCrLf & vbCrLf & _
                .GetString("frmUpdateStep1_WelcomeA") & vbCrLf & vbCrLf & _
                .GetString("frmUpdateStep1_WelcomeB") & vbCrLf & vbCrLf & _
                .GetString("frmUpdateStep1_WelcomeC") & vbCrLf & vbCrLf & _
                .GetString("frmUpdateStep1_WelcomeD") & vbCrLf & vbCrLf & vbCrLf & _
                .GetString("frmUpdateStep1_Copyright")

                Me.lblWillkommen.Text = Me.lblWillkommen.Text.Trim.Replace("{prg}", Application.Current().Context.ApplicationName)

            End With
        End If
    End Sub

    '----------------------------------------------------------------------------------
    ' Abbrechen
    '----------------------------------------------------------------------------------
    Private Sub cmdAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        Me.Dispose()
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub cmdStep2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStep2.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Application.Current().RequestSetting()

        Dim r As New Model.FileListWebReader(gApp.Context)
        gApp.FileList = r.Read()

        If gApp.FileList.Count = 0 Then
            gApp.Wizard.GoToStep(4)
        Else
            gApp.Wizard.GoToStep(2)
        End If
    End Sub

End Class
