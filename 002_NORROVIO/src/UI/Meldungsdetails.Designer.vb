Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Meldungsdetails
  Inherits NORROVIO.UI.Common.NorrovioForm

  'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    MeldungLabel = New Telerik.WinControls.UI.RadLabel()
    SchließenButton = New Telerik.WinControls.UI.RadButton()
    ProxyEinstellungenButton = New Telerik.WinControls.UI.RadButton()
    CType(SchließenButton, ComponentModel.ISupportInitialize).BeginInit()
    CType(ProxyEinstellungenButton, ComponentModel.ISupportInitialize).BeginInit()
    SuspendLayout()
    ' 
    ' MeldungLabel
    ' 
    MeldungLabel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
    MeldungLabel.Font = New Font("Segoe UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
    MeldungLabel.Location = New Point(12, 11)
    MeldungLabel.Name = "MeldungLabel"
    MeldungLabel.Size = New Size(330, 50)
    MeldungLabel.TabIndex = 0
    MeldungLabel.Text = "Bitte wählen Sie ein größeres Spannsystem. Sie finden dies bei der Getriebedefinition unter der Einstellung ""Durchmesser Spannsystem""."
    ' 
    ' SchließenButton
    ' 
    SchließenButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
    SchließenButton.Location = New Point(231, 68)
    SchließenButton.Name = "SchließenButton"
    SchließenButton.Size = New Size(111, 32)
    SchließenButton.TabIndex = 1
    SchließenButton.Text = "Schließen"
    ' 
    ' ProxyEinstellungenButton
    ' 
    ProxyEinstellungenButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
    ProxyEinstellungenButton.Location = New Point(62, 68)
    ProxyEinstellungenButton.Name = "ProxyEinstellungenButton"
    ProxyEinstellungenButton.Size = New Size(158, 32)
    ProxyEinstellungenButton.TabIndex = 2
    ProxyEinstellungenButton.Text = "Proxy-Einstellungen..."
    ' 
    ' Meldungsdetails
    ' 
    AcceptButton = SchließenButton
    AutoScaleDimensions = New SizeF(6F, 13F)
    AutoScaleMode = AutoScaleMode.Font
    BackColor = Color.White
    CancelButton = SchließenButton
    ClientSize = New Size(354, 111)
    Controls.Add(ProxyEinstellungenButton)
    Controls.Add(SchließenButton)
    Controls.Add(MeldungLabel)
    FormBorderStyle = FormBorderStyle.FixedSingle
    MaximizeBox = False
    MinimizeBox = False
    Name = "Meldungsdetails"
    ShowIcon = False
    ShowInTaskbar = False
    StartPosition = FormStartPosition.CenterParent
    Text = "NORROVIO"
    CType(SchließenButton, ComponentModel.ISupportInitialize).EndInit()
    CType(ProxyEinstellungenButton, ComponentModel.ISupportInitialize).EndInit()
    ResumeLayout(False)
  End Sub

  Friend WithEvents MeldungLabel As Telerik.WinControls.UI.RadLabel
  Friend WithEvents SchließenButton As Telerik.WinControls.UI.RadButton
  Friend WithEvents ProxyEinstellungenButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
