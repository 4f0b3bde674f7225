Namespace UI.Last
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessuhrenGrafikExcelExport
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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.LastRadGridView = New Telerik.WinControls.UI.RadGridView()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.ExportButton = New Telerik.WinControls.UI.RadButton()
        Me.DezimaltrennzeichenLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DezimaltrennzeichenDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.ZeitintervallLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Zeitintervall_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        CType(Me.LastRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DezimaltrennzeichenDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LastRadGridView
        '
        Me.LastRadGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LastRadGridView.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LastRadGridView.Cursor = System.Windows.Forms.Cursors.Default
        Me.LastRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LastRadGridView.ForeColor = System.Drawing.Color.Black
        Me.LastRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LastRadGridView.Location = New System.Drawing.Point(0, 58)
        '
        'LastRadGridView.MasterTemplate
        '
        Me.LastRadGridView.MasterTemplate.AllowAddNewRow = False
        Me.LastRadGridView.MasterTemplate.AllowColumnReorder = False
        Me.LastRadGridView.MasterTemplate.AllowColumnResize = False
        Me.LastRadGridView.MasterTemplate.AllowDeleteRow = False
        Me.LastRadGridView.MasterTemplate.AllowDragToGroup = False
        Me.LastRadGridView.MasterTemplate.AllowEditRow = False
        Me.LastRadGridView.MasterTemplate.AllowRowResize = False
        Me.LastRadGridView.MasterTemplate.EnableFiltering = True
        Me.LastRadGridView.MasterTemplate.EnableGrouping = False
        Me.LastRadGridView.MasterTemplate.EnableSorting = False
        Me.LastRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.LastRadGridView.Name = "LastRadGridView"
        Me.LastRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LastRadGridView.Size = New System.Drawing.Size(904, 487)
        Me.LastRadGridView.TabIndex = 3
        Me.LastRadGridView.Text = "RadGridView1"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.Location = New System.Drawing.Point(781, 558)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(110, 32)
        Me.AbbrechenButton.TabIndex = 13
        Me.AbbrechenButton.Text = "&Abbrechen"
        '
        'ExportButton
        '
        Me.ExportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExportButton.Location = New System.Drawing.Point(657, 558)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(112, 32)
        Me.ExportButton.TabIndex = 14
        Me.ExportButton.Text = "&Export"
        '
        'DezimaltrennzeichenLabel
        '
        Me.DezimaltrennzeichenLabel.AutoSize = True
        Me.DezimaltrennzeichenLabel.Location = New System.Drawing.Point(11, 9)
        Me.DezimaltrennzeichenLabel.Name = "DezimaltrennzeichenLabel"
        Me.DezimaltrennzeichenLabel.Size = New System.Drawing.Size(105, 13)
        Me.DezimaltrennzeichenLabel.TabIndex = 39
        Me.DezimaltrennzeichenLabel.Text = "Dezimaltrennzeichen"
        '
        'DezimaltrennzeichenDropDown
        '
        Me.DezimaltrennzeichenDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DezimaltrennzeichenDropDown.Location = New System.Drawing.Point(14, 28)
        Me.DezimaltrennzeichenDropDown.Name = "DezimaltrennzeichenDropDown"
        Me.DezimaltrennzeichenDropDown.Size = New System.Drawing.Size(60, 20)
        Me.DezimaltrennzeichenDropDown.TabIndex = 38
        '
        'ZeitintervallLabel
        '
        Me.ZeitintervallLabel.AutoSize = True
        Me.ZeitintervallLabel.Location = New System.Drawing.Point(166, 9)
        Me.ZeitintervallLabel.Name = "ZeitintervallLabel"
        Me.ZeitintervallLabel.Size = New System.Drawing.Size(61, 13)
        Me.ZeitintervallLabel.TabIndex = 40
        Me.ZeitintervallLabel.Text = "Zeitintervall"
        '
        'Zeitintervall_TechnischerWert
        '
        Me.Zeitintervall_TechnischerWert.Bezeichnung = "Bez."
        Me.Zeitintervall_TechnischerWert.BezeichnungAnzeigen = False
        Me.Zeitintervall_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Zeitintervall_TechnischerWert.EinheitenID = CType(0, Integer)
        Me.Zeitintervall_TechnischerWert.Location = New System.Drawing.Point(162, 25)
        Me.Zeitintervall_TechnischerWert.MassID = NORROVIO.[DriveControl].Einheiten.Maß.Zeit
        Me.Zeitintervall_TechnischerWert.Maximum = Nothing
        Me.Zeitintervall_TechnischerWert.Minimum = Nothing
        Me.Zeitintervall_TechnischerWert.Name = "Zeitintervall_TechnischerWert"
        Me.Zeitintervall_TechnischerWert.Size = New System.Drawing.Size(161, 26)
        Me.Zeitintervall_TechnischerWert.TabIndex = 7
        '
        'MessuhrenGrafikExcelExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(904, 601)
        Me.Controls.Add(Me.ZeitintervallLabel)
        Me.Controls.Add(Me.DezimaltrennzeichenLabel)
        Me.Controls.Add(Me.DezimaltrennzeichenDropDown)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.Controls.Add(Me.LastRadGridView)
        Me.Controls.Add(Me.Zeitintervall_TechnischerWert)
        Me.MinimumSize = New System.Drawing.Size(920, 640)
        Me.Name = "MessuhrenGrafikExcelExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExcelExport"
        CType(Me.LastRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DezimaltrennzeichenDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Zeitintervall_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents LastRadGridView As Telerik.WinControls.UI.RadGridView
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ExportButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents DezimaltrennzeichenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DezimaltrennzeichenDropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents ZeitintervallLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
