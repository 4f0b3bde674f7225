Namespace Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportPrinterMapping
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportPrinterMapping))
        Dim Style1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style2 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style3 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style4 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style5 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style6 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style7 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style8 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style9 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style10 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style11 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style12 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style13 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style14 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style15 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style16 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.dgrFormularDruckerZuordnung = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ddDruckername = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown()
        Me.ddDruckerschacht = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown()
        Me.cmdUebernehmen = New System.Windows.Forms.Button()
        CType(Me.dgrFormularDruckerZuordnung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddDruckername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddDruckerschacht, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(467, 284)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(89, 23)
        Me.cmdAbbrechen.TabIndex = 3
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(372, 284)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(89, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'dgrFormularDruckerZuordnung
        '
        Me.dgrFormularDruckerZuordnung.AllowSort = False
        Me.dgrFormularDruckerZuordnung.GroupByCaption = "Drag a column header here to group by that column"
        Me.dgrFormularDruckerZuordnung.Images.Add(CType(resources.GetObject("dgrFormularDruckerZuordnung.Images"), System.Drawing.Image))
        Me.dgrFormularDruckerZuordnung.Location = New System.Drawing.Point(1, 3)
        Me.dgrFormularDruckerZuordnung.Name = "dgrFormularDruckerZuordnung"
        Me.dgrFormularDruckerZuordnung.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.dgrFormularDruckerZuordnung.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.dgrFormularDruckerZuordnung.PreviewInfo.ZoomFactor = 75.0R
        Me.dgrFormularDruckerZuordnung.PrintInfo.PageSettings = CType(resources.GetObject("dgrFormularDruckerZuordnung.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.dgrFormularDruckerZuordnung.Size = New System.Drawing.Size(650, 275)
        Me.dgrFormularDruckerZuordnung.TabIndex = 4
        Me.dgrFormularDruckerZuordnung.Text = "C1TrueDBGrid1"
        Me.dgrFormularDruckerZuordnung.PropBag = resources.GetString("dgrFormularDruckerZuordnung.PropBag")
        '
        'ddDruckername
        '
        Me.ddDruckername.AllowColMove = True
        Me.ddDruckername.AllowColSelect = True
        Me.ddDruckername.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.IndividualRows
        Me.ddDruckername.AlternatingRows = False
        Me.ddDruckername.CaptionStyle = Style1
        Me.ddDruckername.ColumnCaptionHeight = 17
        Me.ddDruckername.ColumnFooterHeight = 17
        Me.ddDruckername.DisplayMember = "Druckername"
        Me.ddDruckername.DropdownWidth = C1.Win.C1TrueDBGrid.DropdownWidthEnum.TrueDBGrid
        Me.ddDruckername.EvenRowStyle = Style2
        Me.ddDruckername.FetchRowStyles = False
        Me.ddDruckername.FooterStyle = Style3
        Me.ddDruckername.HeadingStyle = Style4
        Me.ddDruckername.HighLightRowStyle = Style5
        Me.ddDruckername.Images.Add(CType(resources.GetObject("ddDruckername.Images"), System.Drawing.Image))
        Me.ddDruckername.Location = New System.Drawing.Point(161, 59)
        Me.ddDruckername.Name = "ddDruckername"
        Me.ddDruckername.OddRowStyle = Style6
        Me.ddDruckername.RecordSelectorStyle = Style7
        Me.ddDruckername.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.ddDruckername.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.None
        Me.ddDruckername.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.ddDruckername.ScrollTips = False
        Me.ddDruckername.Size = New System.Drawing.Size(288, 153)
        Me.ddDruckername.Style = Style8
        Me.ddDruckername.TabIndex = 5
        Me.ddDruckername.TabStop = False
        Me.ddDruckername.Text = "C1TrueDBDropdown1"
        Me.ddDruckername.ValueMember = "Druckername"
        Me.ddDruckername.Visible = False
        Me.ddDruckername.PropBag = resources.GetString("ddDruckername.PropBag")
        '
        'ddDruckerschacht
        '
        Me.ddDruckerschacht.AllowColMove = True
        Me.ddDruckerschacht.AllowColSelect = True
        Me.ddDruckerschacht.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.IndividualRows
        Me.ddDruckerschacht.AlternatingRows = False
        Me.ddDruckerschacht.CaptionStyle = Style9
        Me.ddDruckerschacht.ColumnCaptionHeight = 17
        Me.ddDruckerschacht.ColumnFooterHeight = 17
        Me.ddDruckerschacht.DisplayMember = "Druckerschacht"
        Me.ddDruckerschacht.EvenRowStyle = Style10
        Me.ddDruckerschacht.FetchRowStyles = False
        Me.ddDruckerschacht.FooterStyle = Style11
        Me.ddDruckerschacht.HeadingStyle = Style12
        Me.ddDruckerschacht.HighLightRowStyle = Style13
        Me.ddDruckerschacht.Images.Add(CType(resources.GetObject("ddDruckerschacht.Images"), System.Drawing.Image))
        Me.ddDruckerschacht.Location = New System.Drawing.Point(456, 59)
        Me.ddDruckerschacht.Name = "ddDruckerschacht"
        Me.ddDruckerschacht.OddRowStyle = Style14
        Me.ddDruckerschacht.RecordSelectorStyle = Style15
        Me.ddDruckerschacht.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.ddDruckerschacht.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.None
        Me.ddDruckerschacht.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.ddDruckerschacht.ScrollTips = False
        Me.ddDruckerschacht.Size = New System.Drawing.Size(172, 153)
        Me.ddDruckerschacht.Style = Style16
        Me.ddDruckerschacht.TabIndex = 6
        Me.ddDruckerschacht.TabStop = False
        Me.ddDruckerschacht.Text = "C1TrueDBDropdown1"
        Me.ddDruckerschacht.ValueMember = "Druckerschacht"
        Me.ddDruckerschacht.Visible = False
        Me.ddDruckerschacht.PropBag = resources.GetString("ddDruckerschacht.PropBag")
        '
        'cmdUebernehmen
        '
        Me.cmdUebernehmen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUebernehmen.Enabled = False
        Me.cmdUebernehmen.Location = New System.Drawing.Point(562, 284)
        Me.cmdUebernehmen.Name = "cmdUebernehmen"
        Me.cmdUebernehmen.Size = New System.Drawing.Size(89, 23)
        Me.cmdUebernehmen.TabIndex = 7
        Me.cmdUebernehmen.Text = "Übernehmen"
        Me.cmdUebernehmen.UseVisualStyleBackColor = True
        '
        'frmReportPrinterMapping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 315)
        Me.Controls.Add(Me.cmdUebernehmen)
        Me.Controls.Add(Me.ddDruckerschacht)
        Me.Controls.Add(Me.ddDruckername)
        Me.Controls.Add(Me.dgrFormularDruckerZuordnung)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportPrinterMapping"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Druckerzuordnung"
        CType(Me.dgrFormularDruckerZuordnung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddDruckername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddDruckerschacht, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents dgrFormularDruckerZuordnung As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ddDruckername As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Friend WithEvents ddDruckerschacht As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Friend WithEvents cmdUebernehmen As System.Windows.Forms.Button
End Class
End Namespace
