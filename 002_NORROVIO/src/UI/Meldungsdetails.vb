' Shows a message in a dialog whose optional button opens the general settings form. Closing
' reports OK only if that settings form was confirmed with OK at least once, and Cancel otherwise.
Imports NORROVIO.Extensions
Namespace UI
Public Class Meldungsdetails
  Private _proxyKonfiguriert As Boolean

  Public Sub New(meldung As String, zeigeProxyButton As Boolean)
    InitializeComponent()

    MeldungLabel.Text = meldung
    ProxyEinstellungenButton.Visible = zeigeProxyButton
  End Sub

  Private Sub Meldungsdetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.SetDefaultIcon()
    SetTranslations()
  End Sub

  Private Sub SetTranslations()
    SchließenButton.Text = gApp.Language.Text("norrovio_cmdSchliessen")
    ProxyEinstellungenButton.Text = $"{gApp.Language.Text("norrovio_grpProxyAuth")}..."
  End Sub

  ''' <summary>
  ''' Once a settings dialog returns OK, the flag stays True for the rest of this dialog's life,
  ''' even if a later attempt is cancelled.
  ''' </summary>
  Private Sub ProxyEinstellungenButton_Click(sender As Object, e As EventArgs) Handles ProxyEinstellungenButton.Click
    Cursor.Current = Cursors.WaitCursor
    Using iEinstellungen As New Einstellungen.AllgemeineEinstellungen(True)
      If iEinstellungen.ShowDialog(Me) = DialogResult.OK Then
        _proxyKonfiguriert = True
      End If
    End Using
  End Sub

  ''' <summary>
  ''' Setting DialogResult on a modal form closes it, so this one click both ends the dialog and
  ''' reports whether the settings were confirmed.
  ''' </summary>
  Private Sub SchließenButton_Click(sender As Object, e As EventArgs) Handles SchließenButton.Click
    If _proxyKonfiguriert Then
      DialogResult = DialogResult.OK
    Else
      DialogResult = DialogResult.Cancel
    End If
  End Sub
End Class
End Namespace
