''' <summary>
''' Shows the final wizard page, with the update report and the option to restart the application.
''' On load, the restart checkbox takes its default from Context.Restart, and the text box shows the
''' Report stored by step 3. Close only closes the form. The restart happens in FormClosed, which
''' shell-executes ApplicationPath with the "open" verb in ApplicationDirectory when the box is
''' checked.
''' </summary>
Public Class frmUpdateStep4

    '----------------------------------------------------------------------------------
    Protected Overrides Sub SetTexte()
        If Not Application.Current() Is Nothing Then
            MyBase.SetTexte()
            With Application.Current().Customization
                Me.chkRestart.Text = .GetString("frmUpdateStep4_chkRestart")
                Me.cmdClose.Text = .GetString("frmUpdateStep4_cmdClose")
            End With
        End If
    End Sub


    Private Sub frmUpdateStep4_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Me.chkRestart.Checked Then
            System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo() With {.FileName = Application.Current().Context.ApplicationPath(), .UseShellExecute = True, .Verb = "open", .WorkingDirectory = Application.Current().Context.ApplicationDirectory})
        End If
    End Sub

    Private Sub frmUpdateStep4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.chkRestart.Checked = Application.Current().Context.Restart

        Me.txtReport.Text = Application.Current().Report
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
