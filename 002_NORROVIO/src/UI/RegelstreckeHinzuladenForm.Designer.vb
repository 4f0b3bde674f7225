Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RegelstreckeHinzuladenForm
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.AusgewaehlteDateiRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AusgewaehlteDateiRadTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.BrowseAusgewaehlteDateiRadButton = New Telerik.WinControls.UI.RadButton()
        Me.AnzahlImportierbarerRegelstreckenRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ImportierbareRegelstreckenRadCheckedListBox = New Telerik.WinControls.UI.RadCheckedListBox()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        CType(Me.AusgewaehlteDateiRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AusgewaehlteDateiRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrowseAusgewaehlteDateiRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnzahlImportierbarerRegelstreckenRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportierbareRegelstreckenRadCheckedListBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AusgewaehlteDateiRadLabel
        '
        Me.AusgewaehlteDateiRadLabel.Location = New System.Drawing.Point(12, 12)
        Me.AusgewaehlteDateiRadLabel.Name = "AusgewaehlteDateiRadLabel"
        Me.AusgewaehlteDateiRadLabel.Size = New System.Drawing.Size(102, 18)
        Me.AusgewaehlteDateiRadLabel.TabIndex = 0
        Me.AusgewaehlteDateiRadLabel.Text = "Ausgewählte Datei:"
        '
        'AusgewaehlteDateiRadTextBox
        '
        Me.AusgewaehlteDateiRadTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AusgewaehlteDateiRadTextBox.Location = New System.Drawing.Point(12, 36)
        Me.AusgewaehlteDateiRadTextBox.Name = "AusgewaehlteDateiRadTextBox"
        Me.AusgewaehlteDateiRadTextBox.ReadOnly = True
        Me.AusgewaehlteDateiRadTextBox.Size = New System.Drawing.Size(344, 20)
        Me.AusgewaehlteDateiRadTextBox.TabIndex = 1
        '
        'BrowseAusgewaehlteDateiRadButton
        '
        Me.BrowseAusgewaehlteDateiRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseAusgewaehlteDateiRadButton.Location = New System.Drawing.Point(362, 36)
        Me.BrowseAusgewaehlteDateiRadButton.Name = "BrowseAusgewaehlteDateiRadButton"
        Me.BrowseAusgewaehlteDateiRadButton.Size = New System.Drawing.Size(30, 20)
        Me.BrowseAusgewaehlteDateiRadButton.TabIndex = 0
        Me.BrowseAusgewaehlteDateiRadButton.Text = "..."
        '
        'AnzahlImportierbarerRegelstreckenRadLabel
        '
        Me.AnzahlImportierbarerRegelstreckenRadLabel.Location = New System.Drawing.Point(12, 81)
        Me.AnzahlImportierbarerRegelstreckenRadLabel.Name = "AnzahlImportierbarerRegelstreckenRadLabel"
        Me.AnzahlImportierbarerRegelstreckenRadLabel.Size = New System.Drawing.Size(282, 18)
        Me.AnzahlImportierbarerRegelstreckenRadLabel.TabIndex = 3
        Me.AnzahlImportierbarerRegelstreckenRadLabel.Text = "Es können maximal N Regelstrecken importiert werden:"
        '
        'ImportierbareRegelstreckenRadCheckedListBox
        '
        Me.ImportierbareRegelstreckenRadCheckedListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportierbareRegelstreckenRadCheckedListBox.CheckedMember = "CheckState"
        Me.ImportierbareRegelstreckenRadCheckedListBox.CheckOnClickMode = Telerik.WinControls.UI.CheckOnClickMode.FirstClick
        Me.ImportierbareRegelstreckenRadCheckedListBox.DisplayMember = "Titel"
        Me.ImportierbareRegelstreckenRadCheckedListBox.Location = New System.Drawing.Point(13, 106)
        Me.ImportierbareRegelstreckenRadCheckedListBox.Name = "ImportierbareRegelstreckenRadCheckedListBox"
        Me.ImportierbareRegelstreckenRadCheckedListBox.Size = New System.Drawing.Size(343, 108)
        Me.ImportierbareRegelstreckenRadCheckedListBox.TabIndex = 1
        Me.ImportierbareRegelstreckenRadCheckedListBox.ValueMember = "Regelstrecke"
        '
        'AbbrechenRadButton
        '
        Me.AbbrechenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenRadButton.Location = New System.Drawing.Point(281, 243)
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.AbbrechenRadButton.Size = New System.Drawing.Size(110, 24)
        Me.AbbrechenRadButton.TabIndex = 3
        Me.AbbrechenRadButton.Text = "Abbrechen"
        '
        'UebernehmenRadButton
        '
        Me.UebernehmenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UebernehmenRadButton.Enabled = False
        Me.UebernehmenRadButton.Location = New System.Drawing.Point(165, 243)
        Me.UebernehmenRadButton.Name = "UebernehmenRadButton"
        Me.UebernehmenRadButton.Size = New System.Drawing.Size(110, 24)
        Me.UebernehmenRadButton.TabIndex = 2
        Me.UebernehmenRadButton.Text = "Übernehmen"
        '
        'RegelstreckeHinzuladenForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.AbbrechenRadButton
        Me.ClientSize = New System.Drawing.Size(403, 279)
        Me.Controls.Add(Me.UebernehmenRadButton)
        Me.Controls.Add(Me.AbbrechenRadButton)
        Me.Controls.Add(Me.ImportierbareRegelstreckenRadCheckedListBox)
        Me.Controls.Add(Me.AnzahlImportierbarerRegelstreckenRadLabel)
        Me.Controls.Add(Me.BrowseAusgewaehlteDateiRadButton)
        Me.Controls.Add(Me.AusgewaehlteDateiRadTextBox)
        Me.Controls.Add(Me.AusgewaehlteDateiRadLabel)
        Me.MinimumSize = New System.Drawing.Size(320, 290)
        Me.Name = "RegelstreckeHinzuladenForm"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RegelstreckeHinzuladenForm"
        CType(Me.AusgewaehlteDateiRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AusgewaehlteDateiRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrowseAusgewaehlteDateiRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnzahlImportierbarerRegelstreckenRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImportierbareRegelstreckenRadCheckedListBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AusgewaehlteDateiRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AusgewaehlteDateiRadTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents BrowseAusgewaehlteDateiRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AnzahlImportierbarerRegelstreckenRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ImportierbareRegelstreckenRadCheckedListBox As Telerik.WinControls.UI.RadCheckedListBox
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
