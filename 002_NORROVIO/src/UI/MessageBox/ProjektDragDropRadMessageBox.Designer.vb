Namespace UI.MessageBox
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjektDragDropRadMessageBox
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
    TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
    AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
    RegelstreckeHinzuladenRadButton = New Telerik.WinControls.UI.RadButton()
    NeuesProjektRadButton = New Telerik.WinControls.UI.RadButton()
    MessageDragDropAbfrageLabel = New Telerik.WinControls.UI.RadLabel()
    TableLayoutPanel1.SuspendLayout()
    CType(AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(RegelstreckeHinzuladenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(NeuesProjektRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    SuspendLayout()
    ' 
    ' TableLayoutPanel1
    ' 
    TableLayoutPanel1.ColumnCount = 3
    TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 37.5F))
    TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 37.5F))
    TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25F))
    TableLayoutPanel1.Controls.Add(AbbrechenRadButton, 2, 1)
    TableLayoutPanel1.Controls.Add(RegelstreckeHinzuladenRadButton, 1, 1)
    TableLayoutPanel1.Controls.Add(NeuesProjektRadButton, 0, 1)
    TableLayoutPanel1.Controls.Add(MessageDragDropAbfrageLabel, 0, 0)
    TableLayoutPanel1.Dock = DockStyle.Fill
    TableLayoutPanel1.Location = New Point(0, 0)
    TableLayoutPanel1.Name = "TableLayoutPanel1"
    TableLayoutPanel1.Padding = New Padding(5)
    TableLayoutPanel1.RowCount = 2
    TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
    TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
    TableLayoutPanel1.Size = New Size(513, 84)
    TableLayoutPanel1.TabIndex = 0
    ' 
    ' AbbrechenRadButton
    ' 
    AbbrechenRadButton.Anchor = AnchorStyles.Left Or AnchorStyles.Right
    AbbrechenRadButton.Location = New Point(384, 48)
    AbbrechenRadButton.Name = "AbbrechenRadButton"
    AbbrechenRadButton.Size = New Size(121, 25)
    AbbrechenRadButton.TabIndex = 77
    AbbrechenRadButton.Text = "Abbrechen"
    ' 
    ' RegelstreckeHinzuladenRadButton
    ' 
    RegelstreckeHinzuladenRadButton.Anchor = AnchorStyles.Left Or AnchorStyles.Right
    RegelstreckeHinzuladenRadButton.Location = New Point(196, 48)
    RegelstreckeHinzuladenRadButton.Name = "RegelstreckeHinzuladenRadButton"
    RegelstreckeHinzuladenRadButton.Size = New Size(182, 25)
    RegelstreckeHinzuladenRadButton.TabIndex = 76
    RegelstreckeHinzuladenRadButton.Text = "Regelstrecke hinzuladen"
    ' 
    ' NeuesProjektRadButton
    ' 
    NeuesProjektRadButton.Anchor = AnchorStyles.Left Or AnchorStyles.Right
    NeuesProjektRadButton.Location = New Point(8, 48)
    NeuesProjektRadButton.Name = "NeuesProjektRadButton"
    NeuesProjektRadButton.Size = New Size(182, 25)
    NeuesProjektRadButton.TabIndex = 75
    NeuesProjektRadButton.Text = "Neues Projekt"
    ' 
    ' MessageDragDropAbfrageLabel
    ' 
    MessageDragDropAbfrageLabel.Anchor = AnchorStyles.Left
    MessageDragDropAbfrageLabel.AutoSize = True
    TableLayoutPanel1.SetColumnSpan(MessageDragDropAbfrageLabel, 3)
    MessageDragDropAbfrageLabel.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
    MessageDragDropAbfrageLabel.ForeColor = Color.FromArgb(CByte(25), CByte(114), CByte(131))
    MessageDragDropAbfrageLabel.Location = New Point(8, 13)
    MessageDragDropAbfrageLabel.Name = "MessageDragDropAbfrageLabel"
    MessageDragDropAbfrageLabel.Size = New Size(253, 21)
    MessageDragDropAbfrageLabel.TabIndex = 74
    MessageDragDropAbfrageLabel.Text = "MessageDragDropAbfrageLabel"
    ' 
    ' ProjektDragDropRadMessageBox
    ' 
    AutoScaleDimensions = New SizeF(6F, 13F)
    AutoScaleMode = AutoScaleMode.Font
    BackColor = Color.White
    ClientSize = New Size(513, 84)
    Controls.Add(TableLayoutPanel1)
    FormBorderStyle = FormBorderStyle.FixedDialog
    MaximizeBox = False
    MinimizeBox = False
    Name = "ProjektDragDropRadMessageBox"
    Text = "ProjektDragDropRadMessageBox"
    TableLayoutPanel1.ResumeLayout(False)
    TableLayoutPanel1.PerformLayout()
    CType(AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(RegelstreckeHinzuladenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(NeuesProjektRadButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    ResumeLayout(False)
  End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MessageDragDropAbfrageLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NeuesProjektRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents RegelstreckeHinzuladenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
