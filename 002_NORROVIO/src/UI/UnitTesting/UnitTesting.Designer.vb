Imports System.Drawing
Imports System.Windows.Forms
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization
Namespace UI.UnitTesting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitTesting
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
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewImageColumn1 As Telerik.WinControls.UI.GridViewImageColumn = New Telerik.WinControls.UI.GridViewImageColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadCommandBar1 = New Telerik.WinControls.UI.RadCommandBar()
        Me.PfadRadTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.OpenFileDialogRadButton = New Telerik.WinControls.UI.RadButton()
        Me.CommandBarRowElement1 = New Telerik.WinControls.UI.CommandBarRowElement()
        Me.CommandBarStripElement1 = New Telerik.WinControls.UI.CommandBarStripElement()
        Me.PruefenCommandBarButton = New Telerik.WinControls.UI.CommandBarButton()
        Me.SpeichernUndAktualisierenCommandBarButton = New Telerik.WinControls.UI.CommandBarButton()
        Me.CommandBarRowElement2 = New Telerik.WinControls.UI.CommandBarRowElement()
        Me.TestFileRadGridView = New Telerik.WinControls.UI.RadGridView()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.FilesRadProgressBar = New Telerik.WinControls.UI.RadProgressBar()
        CType(Me.RadCommandBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadCommandBar1.SuspendLayout()
        CType(Me.PfadRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpenFileDialogRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TestFileRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TestFileRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.FilesRadProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadCommandBar1
        '
        Me.RadCommandBar1.Controls.Add(Me.PfadRadTextBox)
        Me.RadCommandBar1.Controls.Add(Me.OpenFileDialogRadButton)
        Me.RadCommandBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadCommandBar1.Location = New System.Drawing.Point(0, 0)
        Me.RadCommandBar1.Name = "RadCommandBar1"
        Me.RadCommandBar1.Rows.AddRange(New Telerik.WinControls.UI.CommandBarRowElement() {Me.CommandBarRowElement1, Me.CommandBarRowElement2})
        Me.RadCommandBar1.Size = New System.Drawing.Size(1483, 99)
        Me.RadCommandBar1.TabIndex = 9
        '
        'PfadRadTextBox
        '
        Me.PfadRadTextBox.Location = New System.Drawing.Point(0, 47)
        Me.PfadRadTextBox.Name = "PfadRadTextBox"
        Me.PfadRadTextBox.ReadOnly = True
        Me.PfadRadTextBox.Size = New System.Drawing.Size(781, 20)
        Me.PfadRadTextBox.TabIndex = 10
        '
        'OpenFileDialogRadButton
        '
        Me.OpenFileDialogRadButton.Location = New System.Drawing.Point(787, 47)
        Me.OpenFileDialogRadButton.Name = "OpenFileDialogRadButton"
        Me.OpenFileDialogRadButton.Size = New System.Drawing.Size(29, 20)
        Me.OpenFileDialogRadButton.TabIndex = 11
        Me.OpenFileDialogRadButton.Text = "..."
        '
        'CommandBarRowElement1
        '
        Me.CommandBarRowElement1.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarRowElement1.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement1.Name = "CommandBarRowElement1"
        Me.CommandBarRowElement1.Strips.AddRange(New Telerik.WinControls.UI.CommandBarStripElement() {Me.CommandBarStripElement1})
        Me.CommandBarRowElement1.Text = ""
        Me.CommandBarRowElement1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarRowElement1.UseCompatibleTextRendering = False
        '
        'CommandBarStripElement1
        '
        Me.CommandBarStripElement1.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarStripElement1.DisplayName = "CommandBarStripElement1"
        Me.CommandBarStripElement1.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.PruefenCommandBarButton, Me.SpeichernUndAktualisierenCommandBarButton})
        Me.CommandBarStripElement1.Name = "CommandBarStripElement1"
        Me.CommandBarStripElement1.OverflowButton.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElement1.StretchHorizontally = True
        Me.CommandBarStripElement1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarStripElement1.UseCompatibleTextRendering = False
        CType(Me.CommandBarStripElement1.GetChildAt(2), Telerik.WinControls.UI.RadCommandBarOverflowButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'PruefenCommandBarButton
        '
        Me.PruefenCommandBarButton.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.PruefenCommandBarButton.DisplayName = "CommandBarButton1"
        Me.PruefenCommandBarButton.DrawText = True
        Me.PruefenCommandBarButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Rueckgaengig
        Me.PruefenCommandBarButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.PruefenCommandBarButton.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PruefenCommandBarButton.MaxSize = New System.Drawing.Size(40, 40)
        Me.PruefenCommandBarButton.Name = "PruefenCommandBarButton"
        Me.PruefenCommandBarButton.Text = ""
        Me.PruefenCommandBarButton.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.PruefenCommandBarButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PruefenCommandBarButton.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.PruefenCommandBarButton.UseCompatibleTextRendering = False
        '
        'SpeichernUndAktualisierenCommandBarButton
        '
        Me.SpeichernUndAktualisierenCommandBarButton.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.SpeichernUndAktualisierenCommandBarButton.DisplayName = "CommandBarButton2"
        Me.SpeichernUndAktualisierenCommandBarButton.DrawText = True
        Me.SpeichernUndAktualisierenCommandBarButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Speichern
        Me.SpeichernUndAktualisierenCommandBarButton.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SpeichernUndAktualisierenCommandBarButton.MaxSize = New System.Drawing.Size(40, 40)
        Me.SpeichernUndAktualisierenCommandBarButton.MinSize = New System.Drawing.Size(20, 20)
        Me.SpeichernUndAktualisierenCommandBarButton.Name = "SpeichernUndAktualisierenCommandBarButton"
        Me.SpeichernUndAktualisierenCommandBarButton.Text = ""
        Me.SpeichernUndAktualisierenCommandBarButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SpeichernUndAktualisierenCommandBarButton.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.SpeichernUndAktualisierenCommandBarButton.UseCompatibleTextRendering = False
        '
        'CommandBarRowElement2
        '
        Me.CommandBarRowElement2.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarRowElement2.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement2.Name = "CommandBarRowElement2"
        Me.CommandBarRowElement2.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarRowElement2.UseCompatibleTextRendering = False
        '
        'TestFileRadGridView
        '
        Me.TestFileRadGridView.BackColor = System.Drawing.Color.Transparent
        Me.TestFileRadGridView.Cursor = System.Windows.Forms.Cursors.Default
        Me.TestFileRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TestFileRadGridView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TestFileRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TestFileRadGridView.Location = New System.Drawing.Point(0, 76)
        '
        'TestFileRadGridView.MasterTemplate
        '
        Me.TestFileRadGridView.MasterTemplate.AllowAddNewRow = False
        Me.TestFileRadGridView.MasterTemplate.AllowDeleteRow = False
        Me.TestFileRadGridView.MasterTemplate.AllowDragToGroup = False
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "DateinameRelativ"
        GridViewTextBoxColumn1.HeaderText = "Dateiname"
        GridViewTextBoxColumn1.Name = "Dateiname"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.Width = 150
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.Regelstre" &
    "cke"
        GridViewTextBoxColumn2.HeaderText = "Regelstrecke"
        GridViewTextBoxColumn2.Name = "Regelstrecke"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 200
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.Name"
        GridViewTextBoxColumn3.HeaderText = "Name"
        GridViewTextBoxColumn3.Name = "Name"
        GridViewTextBoxColumn3.ReadOnly = True
        GridViewTextBoxColumn3.Width = 200
        GridViewImageColumn1.EnableExpressionEditor = False
        GridViewImageColumn1.FieldName = "Image"
        GridViewImageColumn1.HeaderText = "Status"
        GridViewImageColumn1.Name = "Status"
        GridViewTextBoxColumn4.AllowGroup = False
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.Hinweis"
        GridViewTextBoxColumn4.HeaderText = "Hinweis"
        GridViewTextBoxColumn4.Name = "Hinweis"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.Width = 350
        GridViewDecimalColumn1.AllowGroup = False
        GridViewDecimalColumn1.EnableExpressionEditor = False
        GridViewDecimalColumn1.FieldName = "ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.Expected." &
    "Wert"
        GridViewDecimalColumn1.HeaderText = "Erwartet"
        GridViewDecimalColumn1.Name = "Expected"
        GridViewDecimalColumn1.ReadOnly = True
        GridViewDecimalColumn1.Width = 200
        GridViewDecimalColumn2.AllowGroup = False
        GridViewDecimalColumn2.EnableExpressionEditor = False
        GridViewDecimalColumn2.FieldName = "ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.Actual.Wer" &
    "t"
        GridViewDecimalColumn2.HeaderText = "Tatsächlich"
        GridViewDecimalColumn2.Name = "Actual"
        GridViewDecimalColumn2.ReadOnly = True
        GridViewDecimalColumn2.Width = 200
        GridViewCheckBoxColumn1.AllowGroup = False
        GridViewCheckBoxColumn1.EditMode = Telerik.WinControls.UI.EditMode.OnValueChange
        GridViewCheckBoxColumn1.EnableExpressionEditor = False
        GridViewCheckBoxColumn1.FieldName = "Ueberschreiben"
        GridViewCheckBoxColumn1.HeaderText = "Überschreiben"
        GridViewCheckBoxColumn1.MinWidth = 20
        GridViewCheckBoxColumn1.Name = "Ueberschreiben"
        GridViewCheckBoxColumn1.Width = 90
        Me.TestFileRadGridView.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewImageColumn1, GridViewTextBoxColumn4, GridViewDecimalColumn1, GridViewDecimalColumn2, GridViewCheckBoxColumn1})
        Me.TestFileRadGridView.MasterTemplate.EnableFiltering = True
        Me.TestFileRadGridView.MasterTemplate.MultiSelect = True
        Me.TestFileRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.TestFileRadGridView.Name = "TestFileRadGridView"
        Me.TestFileRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TestFileRadGridView.RootElement.ControlBounds = New System.Drawing.Rectangle(0, 76, 240, 150)
        Me.TestFileRadGridView.Size = New System.Drawing.Size(1480, 706)
        Me.TestFileRadGridView.TabIndex = 12
        '
        'AbbrechenRadButton
        '
        Me.AbbrechenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenRadButton.Location = New System.Drawing.Point(1370, 788)
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.AbbrechenRadButton.Size = New System.Drawing.Size(110, 23)
        Me.AbbrechenRadButton.TabIndex = 14
        Me.AbbrechenRadButton.Text = "&Abbrechen"
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.FilesRadProgressBar)
        Me.RadPanel1.Controls.Add(Me.RadCommandBar1)
        Me.RadPanel1.Controls.Add(Me.TestFileRadGridView)
        Me.RadPanel1.Controls.Add(Me.AbbrechenRadButton)
        Me.RadPanel1.Location = New System.Drawing.Point(10, 0)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(1483, 816)
        Me.RadPanel1.TabIndex = 15
        Me.RadPanel1.Text = "RadPanel1"
        CType(Me.RadPanel1.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Text = "RadPanel1"
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'FilesRadProgressBar
        '
        Me.FilesRadProgressBar.Location = New System.Drawing.Point(0, 788)
        Me.FilesRadProgressBar.Name = "FilesRadProgressBar"
        Me.FilesRadProgressBar.Size = New System.Drawing.Size(1364, 23)
        Me.FilesRadProgressBar.TabIndex = 15
        '
        'UnitTesting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1500, 816)
        Me.Controls.Add(Me.RadPanel1)
        Me.Name = "UnitTesting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "UnitTesting"
        CType(Me.RadCommandBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadCommandBar1.ResumeLayout(False)
        Me.RadCommandBar1.PerformLayout()
        CType(Me.PfadRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpenFileDialogRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TestFileRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TestFileRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.FilesRadProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RadCommandBar1 As RadCommandBar
    Friend WithEvents CommandBarRowElement1 As CommandBarRowElement
    Friend WithEvents CommandBarStripElement1 As CommandBarStripElement
    Friend WithEvents PruefenCommandBarButton As CommandBarButton
    Friend WithEvents SpeichernUndAktualisierenCommandBarButton As CommandBarButton
    Friend WithEvents OpenFileDialogRadButton As RadButton
    Friend WithEvents PfadRadTextBox As RadTextBox
    Private WithEvents TestFileRadGridView As RadGridView
    Friend WithEvents AbbrechenRadButton As RadButton
    Friend WithEvents CommandBarRowElement2 As CommandBarRowElement
    Friend WithEvents RadPanel1 As RadPanel
    Friend WithEvents FilesRadProgressBar As RadProgressBar

End Class
End Namespace
