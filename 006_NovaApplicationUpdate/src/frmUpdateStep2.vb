''' <summary>
''' Shows the second wizard page, where the file list gathered in step 1 is displayed before
''' updating. On load, the FileListControl gets gApp.FileList, unless gApp is Nothing. SetTexte
''' labels both buttons and lets the list control set its own texts. Back returns the wizard to step
''' 1, and Update moves it to step 3.
''' </summary>
Public Class frmUpdateStep2
    

    '----------------------------------------------------------------------------------
    Protected Overrides Sub SetTexte()
        If Not Application.Current() Is Nothing Then
            MyBase.SetTexte()
            With Application.Current().Customization
                Me.cmdStep1.Text = .GetString("frmUpdateStep2_Back")
                Me.cmdStep3.Text = .GetString("frmUpdateStep2_Update")
            End With
            Me.FileListControl.SetTexte()
        End If
    End Sub

    '----------------------------------------------------------------------------------
    Private Sub frmUpdateStep2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not gApp Is Nothing Then
            Me.FileListControl.FileList = gApp.FileList
        End If
    End Sub

    '----------------------------------------------------------------------------------
    Private Sub cmdStep1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStep1.Click
        gApp.Wizard.GoToStep(1)
    End Sub

    Private Sub cmdStep3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStep3.Click
        gApp.Wizard.GoToStep(3)
    End Sub
End Class
