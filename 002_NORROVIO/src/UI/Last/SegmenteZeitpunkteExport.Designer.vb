Namespace UI.Last
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SegmenteZeitpunkteExport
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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.ZeitsegmenteRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.ZeitpunkteRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.LineareSegmentierungRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.LineareSegmentierungZeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.LastRadGridView = New Telerik.WinControls.UI.RadGridView()
        Me.ExportierenButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.DezimaltrennzeichenDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.DezimaltrennzeichenLabel = New Telerik.WinControls.UI.RadLabel()
        CType(Me.ZeitsegmenteRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZeitpunkteRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineareSegmentierungRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportierenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DezimaltrennzeichenDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ZeitsegmenteRadioButton
        '
        Me.ZeitsegmenteRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ZeitsegmenteRadioButton.Location = New System.Drawing.Point(197, 22)
        Me.ZeitsegmenteRadioButton.Name = "ZeitsegmenteRadioButton"
        Me.ZeitsegmenteRadioButton.Size = New System.Drawing.Size(149, 18)
        Me.ZeitsegmenteRadioButton.TabIndex = 0
        Me.ZeitsegmenteRadioButton.Text = "Zeitsegmente exportieren"
        Me.ZeitsegmenteRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'ZeitpunkteRadioButton
        '
        Me.ZeitpunkteRadioButton.Location = New System.Drawing.Point(370, 22)
        Me.ZeitpunkteRadioButton.Name = "ZeitpunkteRadioButton"
        Me.ZeitpunkteRadioButton.Size = New System.Drawing.Size(134, 18)
        Me.ZeitpunkteRadioButton.TabIndex = 1
        Me.ZeitpunkteRadioButton.TabStop = False
        Me.ZeitpunkteRadioButton.Text = "Zeitpunkte exportieren"
        '
        'LineareSegmentierungRadioButton
        '
        Me.LineareSegmentierungRadioButton.Location = New System.Drawing.Point(528, 22)
        Me.LineareSegmentierungRadioButton.Name = "LineareSegmentierungRadioButton"
        Me.LineareSegmentierungRadioButton.Size = New System.Drawing.Size(196, 18)
        Me.LineareSegmentierungRadioButton.TabIndex = 2
        Me.LineareSegmentierungRadioButton.TabStop = False
        Me.LineareSegmentierungRadioButton.Text = "Lineare Segmentierung exportieren"
        '
        'LineareSegmentierungZeit_TechnischerWert
        '
        Me.LineareSegmentierungZeit_TechnischerWert.Bezeichnung = "Bez."
        Me.LineareSegmentierungZeit_TechnischerWert.BezeichnungAnzeigen = False
        Me.LineareSegmentierungZeit_TechnischerWert.DefaultEinheitenID = Nothing
        Me.LineareSegmentierungZeit_TechnischerWert.EinheitenID = New Integer?(0)
        Me.LineareSegmentierungZeit_TechnischerWert.Location = New System.Drawing.Point(748, 18)
        Me.LineareSegmentierungZeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Zeit
        Me.LineareSegmentierungZeit_TechnischerWert.Maximum = Nothing
        Me.LineareSegmentierungZeit_TechnischerWert.Minimum = Nothing
        Me.LineareSegmentierungZeit_TechnischerWert.Name = "LineareSegmentierungZeit_TechnischerWert"
        Me.LineareSegmentierungZeit_TechnischerWert.Size = New System.Drawing.Size(157, 26)
        Me.LineareSegmentierungZeit_TechnischerWert.TabIndex = 8
        '
        'LastRadGridView
        '
        Me.LastRadGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LastRadGridView.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LastRadGridView.Cursor = System.Windows.Forms.Cursors.Default
        Me.LastRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LastRadGridView.ForeColor = System.Drawing.Color.Black
        Me.LastRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LastRadGridView.Location = New System.Drawing.Point(-1, 58)
        '
        '
        '
        Me.LastRadGridView.MasterTemplate.AddNewRowPosition = Telerik.WinControls.UI.SystemRowPosition.Bottom
        Me.LastRadGridView.MasterTemplate.AllowAddNewRow = False
        Me.LastRadGridView.MasterTemplate.AllowColumnReorder = False
        Me.LastRadGridView.MasterTemplate.AllowColumnResize = False
        Me.LastRadGridView.MasterTemplate.AllowDeleteRow = False
        Me.LastRadGridView.MasterTemplate.AllowDragToGroup = False
        Me.LastRadGridView.MasterTemplate.AllowEditRow = False
        Me.LastRadGridView.MasterTemplate.AllowRowResize = False
        Me.LastRadGridView.MasterTemplate.AutoGenerateColumns = False
        Me.LastRadGridView.MasterTemplate.EnableFiltering = True
        Me.LastRadGridView.MasterTemplate.EnableGrouping = False
        Me.LastRadGridView.MasterTemplate.EnableSorting = False
        Me.LastRadGridView.MasterTemplate.HorizontalScrollState = Telerik.WinControls.UI.ScrollState.AlwaysShow
        Me.LastRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.LastRadGridView.Name = "LastRadGridView"
        Me.LastRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LastRadGridView.Size = New System.Drawing.Size(1010, 572)
        Me.LastRadGridView.TabIndex = 9
        Me.LastRadGridView.Text = "RadGridView1"
        '
        'ExportierenButton
        '
        Me.ExportierenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExportierenButton.Location = New System.Drawing.Point(725, 644)
        Me.ExportierenButton.Name = "ExportierenButton"
        Me.ExportierenButton.Size = New System.Drawing.Size(129, 33)
        Me.ExportierenButton.TabIndex = 14
        Me.ExportierenButton.Text = "Exportieren"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(865, 644)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
        Me.AbbrechenButton.TabIndex = 13
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'DezimaltrennzeichenDropDown
        '
        Me.DezimaltrennzeichenDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DezimaltrennzeichenDropDown.Location = New System.Drawing.Point(14, 28)
        Me.DezimaltrennzeichenDropDown.Name = "DezimaltrennzeichenDropDown"
        Me.DezimaltrennzeichenDropDown.Size = New System.Drawing.Size(60, 20)
        Me.DezimaltrennzeichenDropDown.TabIndex = 16
        '
        'DezimaltrennzeichenLabel
        '
        Me.DezimaltrennzeichenLabel.AutoSize = True
        Me.DezimaltrennzeichenLabel.Location = New System.Drawing.Point(12, 9)
        Me.DezimaltrennzeichenLabel.Name = "DezimaltrennzeichenLabel"
        Me.DezimaltrennzeichenLabel.Size = New System.Drawing.Size(105, 13)
        Me.DezimaltrennzeichenLabel.TabIndex = 17
        Me.DezimaltrennzeichenLabel.Text = "Dezimaltrennzeichen"
        '
        'SegmenteZeitpunkteExport
        '
        Me.AcceptButton = Me.ExportierenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(1008, 689)
        Me.Controls.Add(Me.DezimaltrennzeichenLabel)
        Me.Controls.Add(Me.DezimaltrennzeichenDropDown)
        Me.Controls.Add(Me.ExportierenButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.Controls.Add(Me.LastRadGridView)
        Me.Controls.Add(Me.LineareSegmentierungZeit_TechnischerWert)
        Me.Controls.Add(Me.LineareSegmentierungRadioButton)
        Me.Controls.Add(Me.ZeitpunkteRadioButton)
        Me.Controls.Add(Me.ZeitsegmenteRadioButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "SegmenteZeitpunkteExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Excel-Export"
        CType(Me.ZeitsegmenteRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZeitpunkteRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineareSegmentierungRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportierenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DezimaltrennzeichenDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ZeitsegmenteRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ZeitpunkteRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents LineareSegmentierungRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents LineareSegmentierungZeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents LastRadGridView As Telerik.WinControls.UI.RadGridView

    Friend WithEvents ExportierenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents DezimaltrennzeichenDropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents DezimaltrennzeichenLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
