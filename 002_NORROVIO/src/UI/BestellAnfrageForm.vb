' Collects up to three tiered quantities and a remark for an order request, then opens a print
' preview of it. On load, the motor hint gets a localized prefix, Staffeln is reset to an empty
' list and every caption is localized. The three quantity boxes take only digits and backspace,
' and each box is enabled only while the one before it has text, so they fill in order. OK checks
' the remark length, gathers the filled boxes into Staffeln and hands them, with the name, hint
' and remark, to the preview.
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions

Namespace UI
Public Class BestellAnfrageForm
    Inherits NORROVIO.UI.Common.NorrovioForm

    Public Property AnfrageBezeichnung As String
    Public Property MotorHinweis As String

    Public Property Staffeln As ArrayList

    Private Sub BestellAnfrageForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The prefixed hint is what both lblHinweis and the printed document receive.
        If Not String.IsNullOrEmpty(MotorHinweis) Then
            MotorHinweis = String.Concat(Main.gApp.Language.Text("norrovio_Hinweis"), " ", MotorHinweis)
        End If

        Me.SetDefaultIcon()
        ' This replaces any list the caller set before showing the form. Because Staffeln is never
        ' Nothing after this, the check in the OK handler passes even when no quantity was
        ' entered, and an empty list is printed.
        Me.Staffeln = New ArrayList

        Me.InitializeControls()

    End Sub

    Private Sub txtPos1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPos1.KeyPress

        ' A Char is numeric only if it is a digit. Every other key, including control shortcuts,
        ' is swallowed except backspace, which is let through again so the user can still delete.
        If Not IsNumeric(e.KeyChar) Then
            e.Handled = True
            If e.KeyChar = vbBack Then e.Handled = False
        End If

    End Sub

    Private Sub txtPos2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPos2.KeyPress

        If Not IsNumeric(e.KeyChar) Then
            e.Handled = True
            If e.KeyChar = vbBack Then e.Handled = False
        End If

    End Sub

    Private Sub txtPos3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPos3.KeyPress

        If Not IsNumeric(e.KeyChar) Then
            e.Handled = True
            If e.KeyChar = vbBack Then e.Handled = False
        End If

    End Sub

    Private Sub txtPos1_TextChanged(sender As Object, e As EventArgs) Handles txtPos1.TextChanged

        If txtPos1.Text.Length > 0 Then
            txtPos2.Enabled = True
        End If

        ' Clearing box 1 empties box 2, which fires its handler and empties box 3 in turn. For
        ' example, with 10, 50 and 100 entered, deleting 10 leaves both later boxes empty and
        ' disabled.
        If txtPos1.Text.Length = 0 Then
            txtPos2.Text = Nothing
            txtPos2.Enabled = False
        End If

    End Sub

    Private Sub txtPos2_TextChanged(sender As Object, e As EventArgs) Handles txtPos2.TextChanged

        If txtPos2.Text.Length > 0 Then
            txtPos3.Enabled = True
        End If

        If txtPos2.Text.Length = 0 Then
            ' This keeps box 2 disabled when it was emptied by the cascade from box 1.
            txtPos2.Enabled = txtPos1.Text.Length > 0
            txtPos3.Text = Nothing
            txtPos3.Enabled = False
        End If
    End Sub

    Private Sub txtPos3_TextChanged(sender As Object, e As EventArgs) Handles txtPos3.TextChanged

        ' An emptied box 3 stays enabled as long as box 2 still holds a value.
        If txtPos3.Text.Length = 0 Then
            txtPos3.Enabled = txtPos2.Text.Length > 0
        End If
    End Sub

    Private Sub AbbrechenButton_Click(sender As Object, e As EventArgs) Handles AbbrechenButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Setting DialogResult on a modal form closes it.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub OkRadButton_Click(sender As Object, e As EventArgs) Handles OkRadButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Remarks are limited to 200 characters. Resetting DialogResult to None keeps the dialog
        ' open so the text can be shortened.
        If txtBemerkungen.Text.Length > 200 Then
            DriveControl.Manager.MessageBoxManager.Show(Main.gApp.Language.Text("NORROVIO_Dialog_Textlaenge") & vbNewLine & Main.gApp.Language.Text("NORROVIO_Dialog_BemerkungAendern"),
                                    MsgBoxStyle.Exclamation, Main.gApp.Language.Text("NORROVIO_Dialog_TextlaengeVerkleinern"))
            Me.DialogResult = DialogResult.None
            Return
        End If

        Me.SetStaffeln()

        If Not Staffeln Is Nothing Then
            Me.PrintBestellAnfrage()
        End If

    End Sub

#Region "Private Methods"

    Private Sub InitializeControls()

        Me.Text = Main.gApp.Language.Text("Ribbon_BestellanfrageGetriebe")
        lblHinweis.Text = Me.MotorHinweis

        lblBestellbezeichnung.Text = Me.AnfrageBezeichnung

        AbbrechenButton.Text = Main.gApp.Language.Text("norrovio_cmdSchliessen")
        OkRadButton.Text = Main.gApp.Language.Text("norrovio_cmdOK")
        StaffelmengeRadLabel.Text = Main.gApp.Language.Text("NORROVIO_Staffelmenge")
        lblPos1Ueberschrift.Text = Main.gApp.Language.Text("NORROVIO_StaffelPos") & " 1"
        lblPos2Ueberschrift.Text = Main.gApp.Language.Text("NORROVIO_StaffelPos") & " 2"
        lblPos3Ueberschrift.Text = Main.gApp.Language.Text("NORROVIO_StaffelPos") & " 3"
        lblPos1.Text = Main.gApp.Language.Text("NORROVIO_Stueck")
        lblPos2.Text = Main.gApp.Language.Text("NORROVIO_Stueck")
        lblPos3.Text = Main.gApp.Language.Text("NORROVIO_Stueck")
        lblBemerkungen.Text = Main.gApp.Language.Text("NORROVIO_Bemerkung")

    End Sub

    ''' <summary>
    ''' Only a run of filled boxes starting at box 1 is taken, and values are kept as strings. For
    ''' example, 10 and 50 with box 3 empty gives two entries. If box 1 is empty, the list from Load
    ''' is left untouched.
    ''' </summary>
    Private Sub SetStaffeln()

        If txtPos1.Text.Length > 0 Then
            Staffeln = New ArrayList()
            Staffeln.Add(txtPos1.Text.ToString)
            If txtPos2.Text.Length > 0 Then
                Staffeln.Add(txtPos2.Text.ToString)
                If txtPos3.Text.Length > 0 Then
                    Staffeln.Add(txtPos3.Text.ToString)
                End If
            End If
        End If

    End Sub

    Private Sub PrintBestellAnfrage()

        ' The Using block disposes the preview once its modal dialog returns.
        Using preView As New Nova.UI.Printing.frmPreView
            preView.Document = New UI.Drucken.BestelleAnfrage(Staffeln, AnfrageBezeichnung, MotorHinweis, txtBemerkungen.Text)
            preView.WindowState = System.Windows.Forms.FormWindowState.Maximized
            preView.Text = Main.gApp.Language.Text("NORROVIO_BestellanfrageTitel")
            preView.ShowDialog(Me)
        End Using

    End Sub

#End Region

End Class
End Namespace
