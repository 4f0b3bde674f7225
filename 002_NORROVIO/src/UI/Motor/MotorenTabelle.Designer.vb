Namespace UI.Motor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MotorenTabelle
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
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim ProgressBarColumn1 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim ProgressBarColumn2 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim ProgressBarColumn3 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim ProgressBarColumn4 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn4 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn5 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn6 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn7 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn8 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn9 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn10 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn11 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn12 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn13 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn14 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn15 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn16 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn17 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn18 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn19 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn20 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn2 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.MotorenRadGridView = New Telerik.WinControls.UI.RadGridView()
        Me.TabBar = New Telerik.WinControls.UI.RadPageView()
        Me.MotorauswahlfilterTabPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.FilterÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.ProduktfilterToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.FilterZurücksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.AuslastungsfilterToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.MotorÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.GeometrieabgleichToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.MotordetailsRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.DetailsAnzeigenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.DatentabelleRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.StandardSpaltenreihenfolgeButton = New Telerik.WinControls.UI.RadButton()
        Me.StandardsortierungButton = New Telerik.WinControls.UI.RadButton()
        Me.SpaltenfilterTabPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SpaltenfilterZuruecksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.StandardSpaltenreihenfolgeButtonAlt = New Telerik.WinControls.UI.RadButton()
        Me.SortierungTabPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.StandardsortierungButtonAlt = New Telerik.WinControls.UI.RadButton()
        Me.EigeneMotorenTabPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.MotorenImportierenButton = New Telerik.WinControls.UI.RadButton()
        Me.NeuerMotorButton = New Telerik.WinControls.UI.RadButton()
        Me.MotorenExportierenButton = New Telerik.WinControls.UI.RadButton()
        Me.MotorBearbeitenButton = New Telerik.WinControls.UI.RadButton()
        Me.MotorLöschenButton = New Telerik.WinControls.UI.RadButton()
        Me.MotorKopierenButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.LayoutPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.AnzahlMotorenLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.MotorenRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorenRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBar.SuspendLayout()
        Me.MotorauswahlfilterTabPage.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.FilterÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterZurücksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MotordetailsRadPageViewPage.SuspendLayout()
        CType(Me.DetailsAnzeigenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DatentabelleRadPageViewPage.SuspendLayout()
        CType(Me.StandardSpaltenreihenfolgeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandardsortierungButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpaltenfilterTabPage.SuspendLayout()
        CType(Me.SpaltenfilterZuruecksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandardSpaltenreihenfolgeButtonAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SortierungTabPage.SuspendLayout()
        CType(Me.StandardsortierungButtonAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EigeneMotorenTabPage.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.MotorenImportierenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NeuerMotorButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorenExportierenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorBearbeitenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorLöschenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorKopierenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.LayoutPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnzahlMotorenLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.MotorenRadGridView, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TabBar, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 698)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'MotorenRadGridView
        '
        Me.MotorenRadGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MotorenRadGridView.BackColor = System.Drawing.SystemColors.Control
        Me.MotorenRadGridView.Cursor = System.Windows.Forms.Cursors.Default
        Me.MotorenRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.MotorenRadGridView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MotorenRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MotorenRadGridView.Location = New System.Drawing.Point(3, 172)
        Me.MotorenRadGridView.EnableCustomSorting = True
        Me.MotorenRadGridView.ClipboardCopyMode = Telerik.WinControls.UI.GridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        '
        '
        '
        Me.MotorenRadGridView.MasterTemplate.AddNewRowPosition = Telerik.WinControls.UI.SystemRowPosition.Bottom
        Me.MotorenRadGridView.MasterTemplate.AllowAddNewRow = False
        Me.MotorenRadGridView.MasterTemplate.AllowDeleteRow = False
        Me.MotorenRadGridView.MasterTemplate.AllowEditRow = False
        Me.MotorenRadGridView.MasterTemplate.AllowRowResize = False
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Motor.Hersteller"
        GridViewTextBoxColumn1.HeaderText = "Regelstrecke_MotorHersteller"
        GridViewTextBoxColumn1.Name = "Hersteller"
        GridViewTextBoxColumn1.Width = 100
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Motor.Baureihe"
        GridViewTextBoxColumn2.HeaderText = "Regelstrecke_Baureihe"
        GridViewTextBoxColumn2.Name = "Baureihe"
        GridViewTextBoxColumn2.Width = 150
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Motor.GrundTyp"
        GridViewTextBoxColumn3.HeaderText = "norrovio_lblGrundtyp"
        GridViewTextBoxColumn3.Name = "GrundTyp"
        GridViewTextBoxColumn3.Width = 150
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "Motor.SpezialTyp"
        GridViewTextBoxColumn4.HeaderText = "Regelstrecke_MotorSpezialtyp"
        GridViewTextBoxColumn4.Name = "SpezialTyp"
        GridViewTextBoxColumn4.Width = 200
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "Motor.MotortypBezeichnung"
        GridViewTextBoxColumn5.HeaderText = "mot_Motortyp"
        GridViewTextBoxColumn5.Name = "MotortypBezeichnung"
        GridViewTextBoxColumn5.Width = 100
        ProgressBarColumn1.EnableExpressionEditor = False
        ProgressBarColumn1.FieldName = "AuslastungT1m2"
        ProgressBarColumn1.HeaderText = "NORROVIO_Getriebe_T2N"
        ProgressBarColumn1.Name = "AuslastungT1m2"
        ProgressBarColumn1.ShowUpDownButtons = False
        ProgressBarColumn1.Width = 140
        ProgressBarColumn2.EnableExpressionEditor = False
        ProgressBarColumn2.FieldName = "AuslastungT1max"
        ProgressBarColumn2.HeaderText = "norrovio_lblSpitzenmoment"
        ProgressBarColumn2.Name = "AuslastungT1max"
        ProgressBarColumn2.ShowUpDownButtons = False
        ProgressBarColumn2.Width = 140
        GridViewDecimalColumn1.EnableExpressionEditor = False
        GridViewDecimalColumn1.FieldName = "Motor.Stillstandsdrehmoment"
        GridViewDecimalColumn1.HeaderText = "norrovio_lblStillstandsmoment"
        GridViewDecimalColumn1.Name = "Stillstandsdrehmoment"
        GridViewDecimalColumn1.ShowUpDownButtons = False
        GridViewDecimalColumn1.Width = 100
        ProgressBarColumn3.EnableExpressionEditor = False
        ProgressBarColumn3.FieldName = "AuslastungN1m"
        ProgressBarColumn3.HeaderText = "norrovio_lblNenndrehzahl"
        ProgressBarColumn3.Name = "AuslastungN1m"
        ProgressBarColumn3.ShowUpDownButtons = False
        ProgressBarColumn3.Width = 140
        ProgressBarColumn4.EnableExpressionEditor = False
        ProgressBarColumn4.FieldName = "AuslastungN1Max"
        ProgressBarColumn4.HeaderText = "Ergebnisse_MaxMotordrehzahl"
        ProgressBarColumn4.Name = "AuslastungN1Max"
        ProgressBarColumn4.ShowUpDownButtons = False
        ProgressBarColumn4.Width = 140
        GridViewDecimalColumn2.EnableExpressionEditor = False
        GridViewDecimalColumn2.FieldName = "Motor.Leistung"
        GridViewDecimalColumn2.HeaderText = "Maß_Leistung"
        GridViewDecimalColumn2.Name = "Leistung"
        GridViewDecimalColumn2.ShowUpDownButtons = False
        GridViewDecimalColumn2.Width = 65
        GridViewDecimalColumn3.EnableExpressionEditor = False
        GridViewDecimalColumn3.FieldName = "Motor.Spannung"
        GridViewDecimalColumn3.HeaderText = "Maß_Spannung"
        GridViewDecimalColumn3.Name = "Spannung"
        GridViewDecimalColumn3.ShowUpDownButtons = False
        GridViewDecimalColumn3.Width = 75
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "Motor.Spannungstyp"
        GridViewTextBoxColumn6.HeaderText = "Motor_Spannungstyp"
        GridViewTextBoxColumn6.Name = "Spannungstyp"
        GridViewDecimalColumn4.EnableExpressionEditor = False
        GridViewDecimalColumn4.FieldName = "Motor.Massenträgheitsmoment"
        GridViewDecimalColumn4.HeaderText = "norrovio_lblMassentraegheit"
        GridViewDecimalColumn4.Name = "Massenträgheitsmoment"
        GridViewDecimalColumn4.ShowUpDownButtons = False
        GridViewDecimalColumn4.Width = 165
        GridViewDecimalColumn5.EnableExpressionEditor = False
        GridViewDecimalColumn5.FieldName = "Motor.Masse"
        GridViewDecimalColumn5.HeaderText = "Maß_Masse"
        GridViewDecimalColumn5.Name = "Masse"
        GridViewDecimalColumn5.ShowUpDownButtons = False
        GridViewDecimalColumn5.Width = 100
        GridViewDecimalColumn6.EnableExpressionEditor = False
        GridViewDecimalColumn6.FieldName = "Motor.DMotorwelle"
        GridViewDecimalColumn6.HeaderText = "norrovio_lblWellendurchm"
        GridViewDecimalColumn6.Name = "DMotorwelle"
        GridViewDecimalColumn6.ShowUpDownButtons = False
        GridViewDecimalColumn6.Width = 70
        GridViewDecimalColumn7.EnableExpressionEditor = False
        GridViewDecimalColumn7.FieldName = "Motor.MaxDMotorwelle"
        GridViewDecimalColumn7.HeaderText = "norrovio_lblWellendurchmMax"
        GridViewDecimalColumn7.Name = "MaxDMotorwelle"
        GridViewDecimalColumn7.ShowUpDownButtons = False
        GridViewDecimalColumn7.Width = 70
        GridViewDecimalColumn8.EnableExpressionEditor = False
        GridViewDecimalColumn8.FieldName = "Motor.MinDMotorwelle"
        GridViewDecimalColumn8.HeaderText = "norrovio_lblWellendurchmMin"
        GridViewDecimalColumn8.Name = "MinDMotorwelle"
        GridViewDecimalColumn8.ShowUpDownButtons = False
        GridViewDecimalColumn8.Width = 70
        GridViewDecimalColumn9.EnableExpressionEditor = False
        GridViewDecimalColumn9.FieldName = "Motor.Motorwellenlänge"
        GridViewDecimalColumn9.HeaderText = "norrovio_lblWellenlaengeBisAnschrFl"
        GridViewDecimalColumn9.Name = "Motorwellenlänge"
        GridViewDecimalColumn9.ShowUpDownButtons = False
        GridViewDecimalColumn9.Width = 70
        GridViewDecimalColumn10.EnableExpressionEditor = False
        GridViewDecimalColumn10.FieldName = "Motor.NutzbareMotorwellenlänge"
        GridViewDecimalColumn10.HeaderText = "norrovio_lblReineWellenlaenge"
        GridViewDecimalColumn10.Name = "NutzbareMotorwellenlänge"
        GridViewDecimalColumn10.ShowUpDownButtons = False
        GridViewDecimalColumn10.Width = 70
        GridViewDecimalColumn11.EnableExpressionEditor = False
        GridViewDecimalColumn11.FieldName = "Motor.DZentrierbund"
        GridViewDecimalColumn11.HeaderText = "norrovio_lblZentrierdurchmesser"
        GridViewDecimalColumn11.Name = "DZentrierbund"
        GridViewDecimalColumn11.Width = 70
        GridViewDecimalColumn12.EnableExpressionEditor = False
        GridViewDecimalColumn12.FieldName = "Motor.MaxDZentrierbund"
        GridViewDecimalColumn12.HeaderText = "norrovio_lblZentrierdurchmMax"
        GridViewDecimalColumn12.Name = "MaxDZentrierbund"
        GridViewDecimalColumn12.ShowUpDownButtons = False
        GridViewDecimalColumn12.Width = 70
        GridViewDecimalColumn13.EnableExpressionEditor = False
        GridViewDecimalColumn13.FieldName = "Motor.MinDZentrierbund"
        GridViewDecimalColumn13.HeaderText = "norrovio_lblZentrierdurchmMin"
        GridViewDecimalColumn13.Name = "MinDZentrierbund"
        GridViewDecimalColumn13.ShowUpDownButtons = False
        GridViewDecimalColumn14.EnableExpressionEditor = False
        GridViewDecimalColumn14.FieldName = "Motor.Zentrierbundlänge"
        GridViewDecimalColumn14.HeaderText = "norrovio_lblZentrierbundlaenge"
        GridViewDecimalColumn14.Name = "Zentrierbundlänge"
        GridViewDecimalColumn14.ShowUpDownButtons = False
        GridViewDecimalColumn14.Width = 70
        GridViewDecimalColumn15.EnableExpressionEditor = False
        GridViewDecimalColumn15.FieldName = "Motor.Zentrierbundansatz"
        GridViewDecimalColumn15.HeaderText = "norrovio_lblZentrierbundansatz"
        GridViewDecimalColumn15.Name = "Zentrierbundansatz"
        GridViewDecimalColumn15.ShowUpDownButtons = False
        GridViewDecimalColumn15.Width = 70
        GridViewDecimalColumn16.EnableExpressionEditor = False
        GridViewDecimalColumn16.FieldName = "Motor.MinDLochkreis"
        GridViewDecimalColumn16.HeaderText = "norrovio_lblLochkreisMin"
        GridViewDecimalColumn16.Name = "MinDLochkreis"
        GridViewDecimalColumn16.ShowUpDownButtons = False
        GridViewDecimalColumn16.Width = 70
        GridViewDecimalColumn17.EnableExpressionEditor = False
        GridViewDecimalColumn17.FieldName = "Motor.MaxDLochkreis"
        GridViewDecimalColumn17.HeaderText = "norrovio_lblLochkreisMax"
        GridViewDecimalColumn17.Name = "MaxDLochkreis"
        GridViewDecimalColumn17.ShowUpDownButtons = False
        GridViewDecimalColumn17.Width = 70
        GridViewDecimalColumn18.EnableExpressionEditor = False
        GridViewDecimalColumn18.FieldName = "Motor.DLochkreis"
        GridViewDecimalColumn18.HeaderText = "mot_DLochkreis"
        GridViewDecimalColumn18.Name = "DLochkreis"
        GridViewDecimalColumn18.ShowUpDownButtons = False
        GridViewDecimalColumn18.Width = 70
        GridViewDecimalColumn19.EnableExpressionEditor = False
        GridViewDecimalColumn19.FieldName = "Motor.DurchgangsbohrungB5"
        GridViewDecimalColumn19.HeaderText = "norrovio_lblDurchgangsbohrungGewinde"
        GridViewDecimalColumn19.Name = "DurchgangsbohrungB5"
        GridViewDecimalColumn19.ShowUpDownButtons = False
        GridViewDecimalColumn19.Width = 70
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "Motor.Flanschtyp"
        GridViewTextBoxColumn7.HeaderText = "norrovio_cboMontageart"
        GridViewTextBoxColumn7.Name = "Flanschtyp"
        GridViewTextBoxColumn7.Width = 75
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "Gewindegroesse"
        GridViewTextBoxColumn8.HeaderText = "mot_Gewindegroesse"
        GridViewTextBoxColumn8.Name = "Gewindegroesse"
        GridViewTextBoxColumn8.Width = 80
        GridViewTextBoxColumn9.EnableExpressionEditor = False
        GridViewTextBoxColumn9.FieldName = "Motor.Motorgehäuselänge"
        GridViewTextBoxColumn9.HeaderText = "Maß_Laenge"
        GridViewTextBoxColumn9.Name = "Motorgehäuselänge"
        GridViewTextBoxColumn9.Width = 100
        GridViewDecimalColumn20.EnableExpressionEditor = False
        GridViewDecimalColumn20.FieldName = "Motor.DurchmesserVierkantmaß"
        GridViewDecimalColumn20.HeaderText = "norrovio_lblDurchmesser_Vierkant"
        GridViewDecimalColumn20.Name = "DurchmesserVierkantmaß"
        GridViewDecimalColumn20.ShowUpDownButtons = False
        GridViewDecimalColumn20.Width = 100
        GridViewCheckBoxColumn1.EnableExpressionEditor = False
        GridViewCheckBoxColumn1.FieldName = "Motor.Abgekündigt"
        GridViewCheckBoxColumn1.HeaderText = "norrovio_MotorStatusCol"
        GridViewCheckBoxColumn1.MinWidth = 20
        GridViewCheckBoxColumn1.Name = "Abgekündigt"
        GridViewCheckBoxColumn1.Width = 100
        GridViewCheckBoxColumn2.EnableExpressionEditor = False
        GridViewCheckBoxColumn2.FieldName = "Motor.Verfügbar"
        GridViewCheckBoxColumn2.HeaderText = "norrovio_MotorStatusVer"
        GridViewCheckBoxColumn2.MinWidth = 20
        GridViewCheckBoxColumn2.Name = "Verfügbar"
        GridViewCheckBoxColumn2.Width = 100
        Me.MotorenRadGridView.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, ProgressBarColumn1, ProgressBarColumn2, GridViewDecimalColumn1, ProgressBarColumn3, ProgressBarColumn4, GridViewDecimalColumn2, GridViewDecimalColumn3, GridViewTextBoxColumn6, GridViewDecimalColumn4, GridViewDecimalColumn5, GridViewDecimalColumn6, GridViewDecimalColumn7, GridViewDecimalColumn8, GridViewDecimalColumn9, GridViewDecimalColumn10, GridViewDecimalColumn11, GridViewDecimalColumn12, GridViewDecimalColumn13, GridViewDecimalColumn14, GridViewDecimalColumn15, GridViewDecimalColumn16, GridViewDecimalColumn17, GridViewDecimalColumn18, GridViewDecimalColumn19, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewDecimalColumn20, GridViewCheckBoxColumn1, GridViewCheckBoxColumn2})
        Me.MotorenRadGridView.MasterTemplate.EnableFiltering = True
        Me.MotorenRadGridView.MasterTemplate.MultiSelect = True
        Me.MotorenRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.MotorenRadGridView.Name = "MotorenRadGridView"
        Me.MotorenRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MotorenRadGridView.Size = New System.Drawing.Size(1010, 469)
        Me.MotorenRadGridView.TabIndex = 6
        '
        'TabBar
        '
        Me.TabBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabBar.Controls.Add(Me.MotorauswahlfilterTabPage)
        Me.TabBar.Controls.Add(Me.MotordetailsRadPageViewPage)
        Me.TabBar.Controls.Add(Me.DatentabelleRadPageViewPage)
        Me.TabBar.Controls.Add(Me.SpaltenfilterTabPage)
        Me.TabBar.Controls.Add(Me.SortierungTabPage)
        Me.TabBar.Controls.Add(Me.EigeneMotorenTabPage)
        Me.TabBar.DefaultPage = Me.MotorauswahlfilterTabPage
        Me.TabBar.Location = New System.Drawing.Point(3, 3)
        Me.TabBar.Name = "TabBar"
        Me.TabBar.SelectedPage = Me.MotorauswahlfilterTabPage
        Me.TabBar.Size = New System.Drawing.Size(1010, 163)
        Me.TabBar.TabIndex = 5
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).ShowItemPinButton = False
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).ItemAlignment = Telerik.WinControls.UI.StripViewItemAlignment.Near
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripAlignment = Telerik.WinControls.UI.StripViewAlignment.Top
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).ShowItemCloseButton = False
        '
        'MotorauswahlfilterTabPage
        '
        Me.MotorauswahlfilterTabPage.BackColor = System.Drawing.Color.White
        Me.MotorauswahlfilterTabPage.Controls.Add(Me.TableLayoutPanel2)
        Me.MotorauswahlfilterTabPage.ItemSize = New System.Drawing.SizeF(87.0!, 28.0!)
        Me.MotorauswahlfilterTabPage.Location = New System.Drawing.Point(10, 37)
        Me.MotorauswahlfilterTabPage.Name = "MotorauswahlfilterTabPage"
        Me.MotorauswahlfilterTabPage.Size = New System.Drawing.Size(989, 115)
        Me.MotorauswahlfilterTabPage.Text = "Motorauswahl"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.FilterÜbernehmenButton, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ProduktfilterToggleButton, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FilterZurücksetzenButton, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AuslastungsfilterToggleButton, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.MotorÜbernehmenButton, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GeometrieabgleichToggleButton, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(989, 115)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'FilterÜbernehmenButton
        '
        Me.FilterÜbernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterÜbernehmenButton.Image = My.Resources.Res_Tabellenforms.Filter_uebernehmen
        Me.FilterÜbernehmenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.FilterÜbernehmenButton.Location = New System.Drawing.Point(596, 3)
        Me.FilterÜbernehmenButton.Name = "FilterÜbernehmenButton"
        Me.FilterÜbernehmenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.FilterÜbernehmenButton.Size = New System.Drawing.Size(126, 108)
        Me.FilterÜbernehmenButton.TabIndex = 12
        Me.FilterÜbernehmenButton.Text = "Filter übernehmen"
        Me.FilterÜbernehmenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'ProduktfilterToggleButton
        '
        Me.ProduktfilterToggleButton.AutoSize = True
        Me.ProduktfilterToggleButton.BackColor = System.Drawing.Color.White
        Me.ProduktfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Produktfilter_Motor_inaktiv
        Me.ProduktfilterToggleButton.IsToggled = False
        Me.ProduktfilterToggleButton.Location = New System.Drawing.Point(3, 1)
        Me.ProduktfilterToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.ProduktfilterToggleButton.Name = "ProduktfilterToggleButton"
        Me.ProduktfilterToggleButton.Size = New System.Drawing.Size(136, 112)
        Me.ProduktfilterToggleButton.TabIndex = 7
        Me.ProduktfilterToggleButton.Text = "Produktfilter"
        '
        'FilterZurücksetzenButton
        '
        Me.FilterZurücksetzenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterZurücksetzenButton.Image = My.Resources.Res_Tabellenforms.Filter_zuruecksetzen
        Me.FilterZurücksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.FilterZurücksetzenButton.Location = New System.Drawing.Point(728, 3)
        Me.FilterZurücksetzenButton.Name = "FilterZurücksetzenButton"
        Me.FilterZurücksetzenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.FilterZurücksetzenButton.Size = New System.Drawing.Size(126, 108)
        Me.FilterZurücksetzenButton.TabIndex = 11
        Me.FilterZurücksetzenButton.Text = "Filter zurücksetzen"
        Me.FilterZurücksetzenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'AuslastungsfilterToggleButton
        '
        Me.AuslastungsfilterToggleButton.AutoSize = True
        Me.AuslastungsfilterToggleButton.BackColor = System.Drawing.Color.White
        Me.AuslastungsfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Auslastungsfilter_inaktiv
        Me.AuslastungsfilterToggleButton.IsToggled = False
        Me.AuslastungsfilterToggleButton.Location = New System.Drawing.Point(145, 1)
        Me.AuslastungsfilterToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.AuslastungsfilterToggleButton.Name = "AuslastungsfilterToggleButton"
        Me.AuslastungsfilterToggleButton.Size = New System.Drawing.Size(136, 112)
        Me.AuslastungsfilterToggleButton.TabIndex = 8
        Me.AuslastungsfilterToggleButton.Text = "Auslastungsfilter"
        '
        'MotorÜbernehmenButton
        '
        Me.MotorÜbernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MotorÜbernehmenButton.Image = My.Resources.Res_Tabellenforms.Motor_uebernehmen
        Me.MotorÜbernehmenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.MotorÜbernehmenButton.Location = New System.Drawing.Point(860, 3)
        Me.MotorÜbernehmenButton.Name = "MotorÜbernehmenButton"
        Me.MotorÜbernehmenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MotorÜbernehmenButton.Size = New System.Drawing.Size(126, 108)
        Me.MotorÜbernehmenButton.TabIndex = 10
        Me.MotorÜbernehmenButton.Text = "Motor übernehmen"
        Me.MotorÜbernehmenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'GeometrieabgleichToggleButton
        '
        Me.GeometrieabgleichToggleButton.AutoSize = True
        Me.GeometrieabgleichToggleButton.BackColor = System.Drawing.Color.White
        Me.GeometrieabgleichToggleButton.Image = My.Resources.Res_Tabellenforms.Geometrieabgleich_inaktiv
        Me.GeometrieabgleichToggleButton.IsToggled = False
        Me.GeometrieabgleichToggleButton.Location = New System.Drawing.Point(287, 1)
        Me.GeometrieabgleichToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.GeometrieabgleichToggleButton.Name = "GeometrieabgleichToggleButton"
        Me.GeometrieabgleichToggleButton.Size = New System.Drawing.Size(136, 112)
        Me.GeometrieabgleichToggleButton.TabIndex = 9
        Me.GeometrieabgleichToggleButton.Text = "Geometrieabgleich"
        '
        'MotordetailsRadPageViewPage
        '
        Me.MotordetailsRadPageViewPage.BackColor = System.Drawing.Color.White
        Me.MotordetailsRadPageViewPage.Controls.Add(Me.DetailsAnzeigenRadButton)
        Me.MotordetailsRadPageViewPage.ItemSize = New System.Drawing.SizeF(80.0!, 28.0!)
        Me.MotordetailsRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.MotordetailsRadPageViewPage.Name = "MotordetailsRadPageViewPage"
        Me.MotordetailsRadPageViewPage.Size = New System.Drawing.Size(981, 115)
        Me.MotordetailsRadPageViewPage.Text = "Motordetails"
        '
        'DetailsAnzeigenRadButton
        '
        Me.DetailsAnzeigenRadButton.Image = My.Resources.Res_Tabellenforms.Motordetails
        Me.DetailsAnzeigenRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.DetailsAnzeigenRadButton.Location = New System.Drawing.Point(4, 3)
        Me.DetailsAnzeigenRadButton.Name = "DetailsAnzeigenRadButton"
        Me.DetailsAnzeigenRadButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.DetailsAnzeigenRadButton.Size = New System.Drawing.Size(170, 109)
        Me.DetailsAnzeigenRadButton.TabIndex = 8
        Me.DetailsAnzeigenRadButton.Text = "Details anzeigen..."
        Me.DetailsAnzeigenRadButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'DatentabelleRadPageViewPage
        '
        Me.DatentabelleRadPageViewPage.Controls.Add(Me.StandardSpaltenreihenfolgeButton)
        Me.DatentabelleRadPageViewPage.Controls.Add(Me.StandardsortierungButton)
        Me.DatentabelleRadPageViewPage.ItemSize = New System.Drawing.SizeF(80.0!, 28.0!)
        Me.DatentabelleRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.DatentabelleRadPageViewPage.Name = "DatentabelleRadPageViewPage"
        Me.DatentabelleRadPageViewPage.Size = New System.Drawing.Size(981, 115)
        Me.DatentabelleRadPageViewPage.Text = "Datentabelle"
        '
        'StandardSpaltenreihenfolgeButton
        '
        Me.StandardSpaltenreihenfolgeButton.Image = My.Resources.Res_Toolbar.Spaltenfilter_Standard
        Me.StandardSpaltenreihenfolgeButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.StandardSpaltenreihenfolgeButton.Location = New System.Drawing.Point(179, 17)
        Me.StandardSpaltenreihenfolgeButton.Name = "StandardSpaltenreihenfolgeButton"
        Me.StandardSpaltenreihenfolgeButton.Size = New System.Drawing.Size(170, 80)
        Me.StandardSpaltenreihenfolgeButton.TabIndex = 9
        Me.StandardSpaltenreihenfolgeButton.Text = "Standard-Spaltenreihenfolge"
        Me.StandardSpaltenreihenfolgeButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'StandardsortierungButton
        '
        Me.StandardsortierungButton.Image = My.Resources.Res_Toolbar.Sortierung_Standard
        Me.StandardsortierungButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.StandardsortierungButton.Location = New System.Drawing.Point(3, 17)
        Me.StandardsortierungButton.Name = "StandardsortierungButton"
        Me.StandardsortierungButton.Size = New System.Drawing.Size(170, 80)
        Me.StandardsortierungButton.TabIndex = 8
        Me.StandardsortierungButton.Text = "Standardsortierung"
        Me.StandardsortierungButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'SpaltenfilterTabPage
        '
        Me.SpaltenfilterTabPage.Controls.Add(Me.SpaltenfilterZuruecksetzenButton)
        Me.SpaltenfilterTabPage.Controls.Add(Me.StandardSpaltenreihenfolgeButtonAlt)
        Me.SpaltenfilterTabPage.ItemSize = New System.Drawing.SizeF(76.0!, 28.0!)
        Me.SpaltenfilterTabPage.Location = New System.Drawing.Point(10, 37)
        Me.SpaltenfilterTabPage.Name = "SpaltenfilterTabPage"
        Me.SpaltenfilterTabPage.Size = New System.Drawing.Size(981, 115)
        Me.SpaltenfilterTabPage.Text = "Spaltenfilter"
        '
        'SpaltenfilterZuruecksetzenButton
        '
        Me.SpaltenfilterZuruecksetzenButton.Image = My.Resources.Res_Toolbar.Spaltenfilter_Zuruecksetzen
        Me.SpaltenfilterZuruecksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.SpaltenfilterZuruecksetzenButton.Location = New System.Drawing.Point(3, 17)
        Me.SpaltenfilterZuruecksetzenButton.Name = "SpaltenfilterZuruecksetzenButton"
        Me.SpaltenfilterZuruecksetzenButton.Size = New System.Drawing.Size(170, 80)
        Me.SpaltenfilterZuruecksetzenButton.TabIndex = 11
        Me.SpaltenfilterZuruecksetzenButton.Text = "Spaltenfilter zurücksetzen"
        Me.SpaltenfilterZuruecksetzenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'StandardSpaltenreihenfolgeButtonAlt
        '
        Me.StandardSpaltenreihenfolgeButtonAlt.Image = My.Resources.Res_Toolbar.Spaltenfilter_Standard
        Me.StandardSpaltenreihenfolgeButtonAlt.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.StandardSpaltenreihenfolgeButtonAlt.Location = New System.Drawing.Point(179, 17)
        Me.StandardSpaltenreihenfolgeButtonAlt.Name = "StandardSpaltenreihenfolgeButtonAlt"
        Me.StandardSpaltenreihenfolgeButtonAlt.Size = New System.Drawing.Size(170, 80)
        Me.StandardSpaltenreihenfolgeButtonAlt.TabIndex = 10
        Me.StandardSpaltenreihenfolgeButtonAlt.Text = "Standard-Spaltenreihenfolge"
        Me.StandardSpaltenreihenfolgeButtonAlt.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'SortierungTabPage
        '
        Me.SortierungTabPage.Controls.Add(Me.StandardsortierungButtonAlt)
        Me.SortierungTabPage.ItemSize = New System.Drawing.SizeF(69.0!, 28.0!)
        Me.SortierungTabPage.Location = New System.Drawing.Point(10, 37)
        Me.SortierungTabPage.Name = "SortierungTabPage"
        Me.SortierungTabPage.Size = New System.Drawing.Size(981, 115)
        Me.SortierungTabPage.Text = "Sortierung"
        '
        'StandardsortierungButtonAlt
        '
        Me.StandardsortierungButtonAlt.Image = My.Resources.Res_Toolbar.Sortierung_Standard
        Me.StandardsortierungButtonAlt.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.StandardsortierungButtonAlt.Location = New System.Drawing.Point(3, 17)
        Me.StandardsortierungButtonAlt.Name = "StandardsortierungButtonAlt"
        Me.StandardsortierungButtonAlt.Size = New System.Drawing.Size(170, 80)
        Me.StandardsortierungButtonAlt.TabIndex = 9
        Me.StandardsortierungButtonAlt.Text = "Standardsortierung"
        Me.StandardsortierungButtonAlt.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'EigeneMotorenTabPage
        '
        Me.EigeneMotorenTabPage.BackColor = System.Drawing.Color.White
        Me.EigeneMotorenTabPage.Controls.Add(Me.TableLayoutPanel4)
        Me.EigeneMotorenTabPage.ItemSize = New System.Drawing.SizeF(96.0!, 28.0!)
        Me.EigeneMotorenTabPage.Location = New System.Drawing.Point(10, 37)
        Me.EigeneMotorenTabPage.Name = "EigeneMotorenTabPage"
        Me.EigeneMotorenTabPage.Size = New System.Drawing.Size(981, 115)
        Me.EigeneMotorenTabPage.Text = "Eigene Motoren"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 7
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.MotorenImportierenButton, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.NeuerMotorButton, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.MotorenExportierenButton, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.MotorBearbeitenButton, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.MotorLöschenButton, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.MotorKopierenButton, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(981, 115)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'MotorenImportierenButton
        '
        Me.MotorenImportierenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorenImportierenButton.Image = My.Resources.Res_Tabellenforms.EigeneMotoren_importieren
        Me.MotorenImportierenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MotorenImportierenButton.Location = New System.Drawing.Point(783, 12)
        Me.MotorenImportierenButton.Name = "MotorenImportierenButton"
        Me.MotorenImportierenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MotorenImportierenButton.Size = New System.Drawing.Size(150, 90)
        Me.MotorenImportierenButton.TabIndex = 16
        Me.MotorenImportierenButton.Text = "Motoren importieren..."
        Me.MotorenImportierenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'NeuerMotorButton
        '
        Me.NeuerMotorButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NeuerMotorButton.Image = My.Resources.Res_Tabellenforms.EigeneMotoren_neu
        Me.NeuerMotorButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.NeuerMotorButton.Location = New System.Drawing.Point(3, 12)
        Me.NeuerMotorButton.Name = "NeuerMotorButton"
        Me.NeuerMotorButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.NeuerMotorButton.Size = New System.Drawing.Size(150, 90)
        Me.NeuerMotorButton.TabIndex = 11
        Me.NeuerMotorButton.Text = "Neuer Motor..."
        Me.NeuerMotorButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'MotorenExportierenButton
        '
        Me.MotorenExportierenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorenExportierenButton.Image = My.Resources.Res_Tabellenforms.EigeneMotoren_exportieren
        Me.MotorenExportierenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MotorenExportierenButton.Location = New System.Drawing.Point(627, 12)
        Me.MotorenExportierenButton.Name = "MotorenExportierenButton"
        Me.MotorenExportierenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MotorenExportierenButton.Size = New System.Drawing.Size(150, 90)
        Me.MotorenExportierenButton.TabIndex = 15
        Me.MotorenExportierenButton.Text = "Motoren exportieren..."
        Me.MotorenExportierenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'MotorBearbeitenButton
        '
        Me.MotorBearbeitenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorBearbeitenButton.Image = My.Resources.Res_Tabellenforms.EigeneMotoren_bearbeiten
        Me.MotorBearbeitenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MotorBearbeitenButton.Location = New System.Drawing.Point(159, 12)
        Me.MotorBearbeitenButton.Name = "MotorBearbeitenButton"
        Me.MotorBearbeitenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MotorBearbeitenButton.Size = New System.Drawing.Size(150, 90)
        Me.MotorBearbeitenButton.TabIndex = 13
        Me.MotorBearbeitenButton.Text = "Motor bearbeiten..."
        Me.MotorBearbeitenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'MotorLöschenButton
        '
        Me.MotorLöschenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorLöschenButton.Image = My.Resources.Res_Tabellenforms.EigeneMotoren_löschen
        Me.MotorLöschenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MotorLöschenButton.Location = New System.Drawing.Point(471, 12)
        Me.MotorLöschenButton.Name = "MotorLöschenButton"
        Me.MotorLöschenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MotorLöschenButton.Size = New System.Drawing.Size(150, 90)
        Me.MotorLöschenButton.TabIndex = 14
        Me.MotorLöschenButton.Text = "Motor löschen"
        Me.MotorLöschenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'MotorKopierenButton
        '
        Me.MotorKopierenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorKopierenButton.Image = My.Resources.Res_Tabellenforms.EigeneMotoren_kopieren
        Me.MotorKopierenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MotorKopierenButton.Location = New System.Drawing.Point(315, 12)
        Me.MotorKopierenButton.Name = "MotorKopierenButton"
        Me.MotorKopierenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MotorKopierenButton.Size = New System.Drawing.Size(150, 90)
        Me.MotorKopierenButton.TabIndex = 12
        Me.MotorKopierenButton.Text = "Motor kopieren"
        Me.MotorKopierenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LayoutPictureBox, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.AnzahlMotorenLabel, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 647)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1010, 48)
        Me.TableLayoutPanel3.TabIndex = 7
        '
        'LayoutPictureBox
        '
        Me.LayoutPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LayoutPictureBox.DefaultImage = Nothing
        Me.LayoutPictureBox.DefaultSvgImageXml = ""
        Me.LayoutPictureBox.DefaultText = Nothing
        Me.LayoutPictureBox.Location = New System.Drawing.Point(508, 3)
        Me.LayoutPictureBox.Name = "LayoutPictureBox"
        Me.LayoutPictureBox.Size = New System.Drawing.Size(42, 42)
        Me.LayoutPictureBox.TabIndex = 8
        Me.LayoutPictureBox.TabStop = False
        '
        'AnzahlMotorenLabel
        '
        Me.AnzahlMotorenLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AnzahlMotorenLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnzahlMotorenLabel.Location = New System.Drawing.Point(3, 15)
        Me.AnzahlMotorenLabel.Name = "AnzahlMotorenLabel"
        Me.AnzahlMotorenLabel.Size = New System.Drawing.Size(61, 18)
        Me.AnzahlMotorenLabel.TabIndex = 7
        Me.AnzahlMotorenLabel.Text = "Motor 0/0"
        '
        'MotorenTabelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1016, 698)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(1024, 728)
        Me.Name = "MotorenTabelle"
        Me.ShowInTaskbar = False
        Me.Text = "MotorenTabelle"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.MotorenRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorenRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabBar.ResumeLayout(False)
        Me.MotorauswahlfilterTabPage.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.FilterÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterZurücksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MotordetailsRadPageViewPage.ResumeLayout(False)
        CType(Me.DetailsAnzeigenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatentabelleRadPageViewPage.ResumeLayout(False)
        CType(Me.StandardSpaltenreihenfolgeButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandardsortierungButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpaltenfilterTabPage.ResumeLayout(False)
        CType(Me.SpaltenfilterZuruecksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandardSpaltenreihenfolgeButtonAlt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SortierungTabPage.ResumeLayout(False)
        CType(Me.StandardsortierungButtonAlt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EigeneMotorenTabPage.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.MotorenImportierenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NeuerMotorButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorenExportierenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorBearbeitenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorLöschenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorKopierenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.LayoutPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnzahlMotorenLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TabBar As Telerik.WinControls.UI.RadPageView
    Friend WithEvents MotorauswahlfilterTabPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents MotordetailsRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents DetailsAnzeigenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents DatentabelleRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents StandardSpaltenreihenfolgeButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents StandardsortierungButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SpaltenfilterTabPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents SpaltenfilterZuruecksetzenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents StandardSpaltenreihenfolgeButtonAlt As Telerik.WinControls.UI.RadButton
    Friend WithEvents SortierungTabPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents StandardsortierungButtonAlt As Telerik.WinControls.UI.RadButton
    Friend WithEvents EigeneMotorenTabPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents FilterÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ProduktfilterToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents FilterZurücksetzenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AuslastungsfilterToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents MotorÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents GeometrieabgleichToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents MotorenRadGridView As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AnzahlMotorenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LayoutPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MotorenImportierenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents MotorenExportierenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents MotorLöschenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents MotorKopierenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents MotorBearbeitenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents NeuerMotorButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
