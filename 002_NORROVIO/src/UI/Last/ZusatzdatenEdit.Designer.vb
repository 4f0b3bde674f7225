Namespace UI.Last

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZusatzdatenEdit
	Inherits NORROVIO.UI.Common.NorrovioForm
	
	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZusatzdatenEdit))
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.ChangeMonitorExtender = New Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender(Me.components)
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.Location = New System.Drawing.Point(239, 202)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(100, 28)
        Me.AbbrechenButton.TabIndex = 42
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(128, 202)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(100, 28)
        Me.ÜbernehmenButton.TabIndex = 43
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'ZusatzdatenEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(354, 241)
        Me.Controls.Add(Me.ÜbernehmenButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZusatzdatenEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zusatzdaten bearbeiten"
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ChangeMonitorExtender As Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender
End Class
End Namespace
