Namespace UI.Ritzel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RitzelTabelle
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
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn4 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn5 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn6 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn7 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim ProgressBarColumn1 As Global.NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New Global.NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim ProgressBarColumn2 As Global.NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New Global.NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.TableLayoutPanel1 = CType(New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel(), Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel)
        Me.RitzelRadGridView = New Telerik.WinControls.UI.RadGridView()
        Me.TabBar = New Telerik.WinControls.UI.RadPageView()
        Me.RitzelauswahlfilterTabPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.TableLayoutPanel2 = CType(New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel(), Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel)
        Me.FilterUebernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.FilterZuruecksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.RitzelUebernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.AuslastungsfilterToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.GeometrieabgleichToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.DatentabelleRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.StandardSpaltenreihenfolgeButton = New Telerik.WinControls.UI.RadButton()
        Me.StandardsortierungButton = New Telerik.WinControls.UI.RadButton()
        Me.SpaltenfilterRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SpaltenfilterZuruecksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.StandardSpaltenreihenfolgeButtonAlt = New Telerik.WinControls.UI.RadButton()
        Me.SortierungRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.StandardsortierungButtonAlt = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel3 = CType(New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel(), Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel)
        Me.LayoutPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.AnzahlRitzelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RitzelRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RitzelRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBar.SuspendLayout()
        Me.RitzelauswahlfilterTabPage.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.FilterUebernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterZuruecksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RitzelUebernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DatentabelleRadPageViewPage.SuspendLayout()
        CType(Me.StandardSpaltenreihenfolgeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandardsortierungButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpaltenfilterRadPageViewPage.SuspendLayout()
        CType(Me.SpaltenfilterZuruecksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandardSpaltenreihenfolgeButtonAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SortierungRadPageViewPage.SuspendLayout()
        CType(Me.StandardsortierungButtonAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.LayoutPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnzahlRitzelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelRadGridView, 0, 1)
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
        'RitzelRadGridView
        '
        Me.RitzelRadGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RitzelRadGridView.BackColor = System.Drawing.SystemColors.Control
        Me.RitzelRadGridView.Cursor = System.Windows.Forms.Cursors.Default
        Me.RitzelRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.RitzelRadGridView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RitzelRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RitzelRadGridView.Location = New System.Drawing.Point(3, 172)
        '
        'RitzelRadGridView
        '
        Me.RitzelRadGridView.MasterTemplate.AddNewRowPosition = Telerik.WinControls.UI.SystemRowPosition.Bottom
        Me.RitzelRadGridView.MasterTemplate.AllowAddNewRow = False
        Me.RitzelRadGridView.MasterTemplate.AllowDeleteRow = False
        Me.RitzelRadGridView.MasterTemplate.AllowEditRow = False
        Me.RitzelRadGridView.MasterTemplate.AllowRowResize = False
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Ritzel.Ritzel"
        GridViewTextBoxColumn1.HeaderText = "Regelstrecke_Ritzel"
        GridViewTextBoxColumn1.Name = "Ritzel"
        GridViewTextBoxColumn1.Width = 115
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Ritzel.Schnittstelle_Getriebe"
        GridViewTextBoxColumn2.HeaderText = "Regelstrecke_Ritzel_Schnittstelle_Getriebe"
        GridViewTextBoxColumn2.Name = "Schnittstelle_Getriebe"
        GridViewTextBoxColumn2.Width = 125
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Ritzel.Schnittstelle_Ritzel"
        GridViewTextBoxColumn3.HeaderText = "Regelstrecke_Ritzel_Schnittstelle_Ritzel"
        GridViewTextBoxColumn3.Name = "Schnittstelle_Ritzel"
        GridViewTextBoxColumn3.Width = 125
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "Ritzel.Ritzel_Typ"
        GridViewTextBoxColumn4.HeaderText = "Regelstrecke_Ritzel_RitzelTyp"
        GridViewTextBoxColumn4.Name = "Ritzel.Ritzel_Typ"
        GridViewTextBoxColumn4.Width = 125
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "Ritzel.Schnittstelle_Norm"
        GridViewTextBoxColumn5.HeaderText = "Regelstrecke_Ritzel_Schnittstelle_Norm"
        GridViewTextBoxColumn5.Name = "Schnittstelle_Norm"
        GridViewTextBoxColumn5.Width = 125
        GridViewDecimalColumn1.DecimalPlaces = 2
        GridViewDecimalColumn1.EnableExpressionEditor = False
        GridViewDecimalColumn1.FieldName = "Ritzel.Modul"
        GridViewDecimalColumn1.HeaderText = "Regelstrecke_Ritzel_Modul"
        GridViewDecimalColumn1.Name = "Modul"
        GridViewDecimalColumn1.ShowUpDownButtons = False
        GridViewDecimalColumn1.Width = 76
        GridViewDecimalColumn2.DecimalPlaces = 0
        GridViewDecimalColumn2.EnableExpressionEditor = False
        GridViewDecimalColumn2.FieldName = "Ritzel.Zaehnezahl"
        GridViewDecimalColumn2.HeaderText = "Regelstrecke_Ritzel_Zaehnezahl"
        GridViewDecimalColumn2.Name = "Zaehnezahl"
        GridViewDecimalColumn2.Width = 93
        GridViewDecimalColumn3.DecimalPlaces = 4
        GridViewDecimalColumn3.EnableExpressionEditor = False
        GridViewDecimalColumn3.FieldName = "Ritzel.Schraegungswinkel"
        GridViewDecimalColumn3.HeaderText = "Regelstrecke_Ritzel_Schraegungswinkel"
        GridViewDecimalColumn3.Name = "Schraegungswinkel"
        GridViewDecimalColumn3.Width = 126
        GridViewDecimalColumn4.EnableExpressionEditor = False
        GridViewDecimalColumn4.FieldName = "Ritzel.Profilverschiebung"
        GridViewDecimalColumn4.HeaderText = "Regelstrecke_Ritzel_Profilverschiebung"
        GridViewDecimalColumn4.Name = "Profilverschiebung"
        GridViewDecimalColumn4.Width = 110
        GridViewDecimalColumn5.EnableExpressionEditor = False
        GridViewDecimalColumn5.FieldName = "Ritzel.Waelzkreisdurchmesser"
        GridViewDecimalColumn5.HeaderText = "Regelstrecke_Ritzel_Waelzkreisdurchmesser"
        GridViewDecimalColumn5.Name = "Waelzkreisdurchmesser"
        GridViewDecimalColumn5.Width = 138
        GridViewDecimalColumn6.EnableExpressionEditor = False
        GridViewDecimalColumn6.FieldName = "Ritzel.Lastangriffspunkt_A"
        GridViewDecimalColumn6.HeaderText = "Regelstrecke_Ritzel_Lastangriffspunkt_A"
        GridViewDecimalColumn6.Name = "Lastangriffspunkt_A"
        GridViewDecimalColumn6.Width = 132
        GridViewDecimalColumn7.EnableExpressionEditor = False
        GridViewDecimalColumn7.FieldName = "Ritzel.J_Ritzel"
        GridViewDecimalColumn7.HeaderText = "Regelstrecke_Ritzel_J_Ritzel"
        GridViewDecimalColumn7.Name = "J_Ritzel"
        GridViewDecimalColumn7.Width = 100
        ProgressBarColumn1.EnableExpressionEditor = False
        ProgressBarColumn1.FieldName = "AuslastungTmax_Ritzel"
        ProgressBarColumn1.HeaderText = "Regelstrecke_Ritzel_Tmax_Ritzel"
        ProgressBarColumn1.Name = "AuslastungTmax_Ritzel"
        ProgressBarColumn1.ShowUpDownButtons = False
        ProgressBarColumn1.Width = 100
        ProgressBarColumn2.EnableExpressionEditor = False
        ProgressBarColumn2.FieldName = "AuslastungTmax_Schnittstelle"
        ProgressBarColumn2.HeaderText = "Regelstrecke_Ritzel_Tmax_Schnittstelle"
        ProgressBarColumn2.Name = "AuslastungTmax_Schnittstelle"
        ProgressBarColumn2.ShowUpDownButtons = False
        ProgressBarColumn2.Width = 100
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "AnbaubarAn"
        GridViewTextBoxColumn6.HeaderText = "Anbaubar an"
        GridViewTextBoxColumn6.Name = "AnbaubarAn"
        GridViewTextBoxColumn6.Width = 350
        Me.RitzelRadGridView.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewDecimalColumn1, GridViewDecimalColumn2, GridViewDecimalColumn3, GridViewDecimalColumn4, GridViewDecimalColumn5, GridViewDecimalColumn6, GridViewDecimalColumn7, ProgressBarColumn1, ProgressBarColumn2, GridViewTextBoxColumn6})
        Me.RitzelRadGridView.MasterTemplate.EnableFiltering = True
        Me.RitzelRadGridView.MasterTemplate.MultiSelect = True
        Me.RitzelRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RitzelRadGridView.Name = "RitzelRadGridView"
        Me.RitzelRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RitzelRadGridView.Size = New System.Drawing.Size(1010, 469)
        Me.RitzelRadGridView.TabIndex = 6
        '
        'TabBar
        '
        Me.TabBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabBar.Controls.Add(Me.RitzelauswahlfilterTabPage)
        Me.TabBar.Controls.Add(Me.DatentabelleRadPageViewPage)
        Me.TabBar.Controls.Add(Me.SpaltenfilterRadPageViewPage)
        Me.TabBar.Controls.Add(Me.SortierungRadPageViewPage)
        Me.TabBar.DefaultPage = Me.RitzelauswahlfilterTabPage
        Me.TabBar.Location = New System.Drawing.Point(3, 3)
        Me.TabBar.Name = "TabBar"
        Me.TabBar.SelectedPage = Me.RitzelauswahlfilterTabPage
        Me.TabBar.Size = New System.Drawing.Size(1010, 163)
        Me.TabBar.TabIndex = 5
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).ShowItemPinButton = False
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).ItemAlignment = Telerik.WinControls.UI.StripViewItemAlignment.Near
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripAlignment = Telerik.WinControls.UI.StripViewAlignment.Top
        CType(CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement), Telerik.WinControls.UI.RadPageViewElement).ShowItemCloseButton = False
        '
        'RitzelauswahlfilterTabPage
        '
        Me.RitzelauswahlfilterTabPage.BackColor = System.Drawing.Color.White
        Me.RitzelauswahlfilterTabPage.Controls.Add(Me.TableLayoutPanel2)
        Me.RitzelauswahlfilterTabPage.ItemSize = New System.Drawing.SizeF(99.0!, 28.0!)
        Me.RitzelauswahlfilterTabPage.Location = New System.Drawing.Point(10, 37)
        Me.RitzelauswahlfilterTabPage.Name = "RitzelauswahlfilterTabPage"
        Me.RitzelauswahlfilterTabPage.Size = New System.Drawing.Size(989, 115)
        Me.RitzelauswahlfilterTabPage.Text = "Getriebeauswahl"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.FilterUebernehmenButton, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FilterZuruecksetzenButton, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RitzelUebernehmenButton, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AuslastungsfilterToggleButton, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GeometrieabgleichToggleButton, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(989, 115)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'FilterUebernehmenButton
        '
        Me.FilterUebernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterUebernehmenButton.Image = My.Resources.Res_Tabellenforms.Filter_uebernehmen
        Me.FilterUebernehmenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.FilterUebernehmenButton.Location = New System.Drawing.Point(596, 3)
        Me.FilterUebernehmenButton.Name = "FilterUebernehmenButton"
        Me.FilterUebernehmenButton.Size = New System.Drawing.Size(126, 108)
        Me.FilterUebernehmenButton.TabIndex = 12
        Me.FilterUebernehmenButton.Text = "Filter übernehmen"
        Me.FilterUebernehmenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'FilterZuruecksetzenButton
        '
        Me.FilterZuruecksetzenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterZuruecksetzenButton.Image = My.Resources.Res_Tabellenforms.Filter_zuruecksetzen
        Me.FilterZuruecksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.FilterZuruecksetzenButton.Location = New System.Drawing.Point(728, 3)
        Me.FilterZuruecksetzenButton.Name = "FilterZuruecksetzenButton"
        Me.FilterZuruecksetzenButton.Size = New System.Drawing.Size(126, 108)
        Me.FilterZuruecksetzenButton.TabIndex = 8
        Me.FilterZuruecksetzenButton.Text = "Filter zurücksetzen"
        Me.FilterZuruecksetzenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'RitzelUebernehmenButton
        '
        Me.RitzelUebernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RitzelUebernehmenButton.Image = My.Resources.Res_Tabellenforms.Ritzel_uebernehmen
        Me.RitzelUebernehmenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RitzelUebernehmenButton.Location = New System.Drawing.Point(860, 3)
        Me.RitzelUebernehmenButton.Name = "RitzelUebernehmenButton"
        Me.RitzelUebernehmenButton.Size = New System.Drawing.Size(126, 108)
        Me.RitzelUebernehmenButton.TabIndex = 9
        Me.RitzelUebernehmenButton.Text = "Ritzel übernehmen"
        Me.RitzelUebernehmenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'AuslastungsfilterToggleButton
        '
        Me.AuslastungsfilterToggleButton.BackColor = System.Drawing.Color.White
        Me.AuslastungsfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Auslastungsfilter_inaktiv
        Me.AuslastungsfilterToggleButton.IsToggled = False
        Me.AuslastungsfilterToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.AuslastungsfilterToggleButton.Location = New System.Drawing.Point(3, 3)
        Me.AuslastungsfilterToggleButton.Name = "AuslastungsfilterToggleButton"
        Me.AuslastungsfilterToggleButton.Size = New System.Drawing.Size(136, 109)
        Me.AuslastungsfilterToggleButton.TabIndex = 7
        Me.AuslastungsfilterToggleButton.Text = "Auslastungsfilter"
        '
        'GeometrieabgleichToggleButton
        '
        Me.GeometrieabgleichToggleButton.BackColor = System.Drawing.Color.White
        Me.GeometrieabgleichToggleButton.Image = My.Resources.Res_Tabellenforms.Geometrieabgleich_Ritzel_inaktiv
        Me.GeometrieabgleichToggleButton.IsToggled = False
        Me.GeometrieabgleichToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.GeometrieabgleichToggleButton.Location = New System.Drawing.Point(145, 3)
        Me.GeometrieabgleichToggleButton.Name = "GeometrieabgleichToggleButton"
        Me.GeometrieabgleichToggleButton.Size = New System.Drawing.Size(136, 109)
        Me.GeometrieabgleichToggleButton.TabIndex = 11
        Me.GeometrieabgleichToggleButton.Text = "Geometrieabgleich"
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
        'SpaltenfilterRadPageViewPage
        '
        Me.SpaltenfilterRadPageViewPage.Controls.Add(Me.SpaltenfilterZuruecksetzenButton)
        Me.SpaltenfilterRadPageViewPage.Controls.Add(Me.StandardSpaltenreihenfolgeButtonAlt)
        Me.SpaltenfilterRadPageViewPage.ItemSize = New System.Drawing.SizeF(76.0!, 28.0!)
        Me.SpaltenfilterRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.SpaltenfilterRadPageViewPage.Name = "SpaltenfilterRadPageViewPage"
        Me.SpaltenfilterRadPageViewPage.Size = New System.Drawing.Size(981, 115)
        Me.SpaltenfilterRadPageViewPage.Text = "Spaltenfilter"
        '
        'SpaltenfilterZuruecksetzenButton
        '
        Me.SpaltenfilterZuruecksetzenButton.Image = My.Resources.Res_Toolbar.Spaltenfilter_Zuruecksetzen
        Me.SpaltenfilterZuruecksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.SpaltenfilterZuruecksetzenButton.Location = New System.Drawing.Point(3, 17)
        Me.SpaltenfilterZuruecksetzenButton.Name = "SpaltenfilterZuruecksetzenButton"
        Me.SpaltenfilterZuruecksetzenButton.Size = New System.Drawing.Size(170, 80)
        Me.SpaltenfilterZuruecksetzenButton.TabIndex = 13
        Me.SpaltenfilterZuruecksetzenButton.Text = "Spaltenfilter zruücksetzen"
        Me.SpaltenfilterZuruecksetzenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'StandardSpaltenreihenfolgeButtonAlt
        '
        Me.StandardSpaltenreihenfolgeButtonAlt.Image = My.Resources.Res_Toolbar.Spaltenfilter_Standard
        Me.StandardSpaltenreihenfolgeButtonAlt.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.StandardSpaltenreihenfolgeButtonAlt.Location = New System.Drawing.Point(179, 17)
        Me.StandardSpaltenreihenfolgeButtonAlt.Name = "StandardSpaltenreihenfolgeButtonAlt"
        Me.StandardSpaltenreihenfolgeButtonAlt.Size = New System.Drawing.Size(170, 80)
        Me.StandardSpaltenreihenfolgeButtonAlt.TabIndex = 12
        Me.StandardSpaltenreihenfolgeButtonAlt.Text = "Standard-Spaltenreihenfolge"
        Me.StandardSpaltenreihenfolgeButtonAlt.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'SortierungRadPageViewPage
        '
        Me.SortierungRadPageViewPage.Controls.Add(Me.StandardsortierungButtonAlt)
        Me.SortierungRadPageViewPage.ItemSize = New System.Drawing.SizeF(69.0!, 28.0!)
        Me.SortierungRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.SortierungRadPageViewPage.Name = "SortierungRadPageViewPage"
        Me.SortierungRadPageViewPage.Size = New System.Drawing.Size(981, 115)
        Me.SortierungRadPageViewPage.Text = "Sortierung"
        '
        'StandardsortierungButtonAlt
        '
        Me.StandardsortierungButtonAlt.Image = My.Resources.Res_Toolbar.Sortierung_Standard
        Me.StandardsortierungButtonAlt.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.StandardsortierungButtonAlt.Location = New System.Drawing.Point(3, 17)
        Me.StandardsortierungButtonAlt.Name = "StandardsortierungButtonAlt"
        Me.StandardsortierungButtonAlt.Size = New System.Drawing.Size(170, 80)
        Me.StandardsortierungButtonAlt.TabIndex = 10
        Me.StandardsortierungButtonAlt.Text = "Standardsortierung"
        Me.StandardsortierungButtonAlt.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LayoutPictureBox, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.AnzahlRitzelLabel, 0, 0)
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
        Me.LayoutPictureBox.TabIndex = 9
        Me.LayoutPictureBox.TabStop = False
        '
        'AnzahlRitzelLabel
        '
        Me.AnzahlRitzelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AnzahlRitzelLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnzahlRitzelLabel.Location = New System.Drawing.Point(3, 15)
        Me.AnzahlRitzelLabel.Name = "AnzahlRitzelLabel"
        Me.AnzahlRitzelLabel.Size = New System.Drawing.Size(73, 18)
        Me.AnzahlRitzelLabel.TabIndex = 6
        Me.AnzahlRitzelLabel.Text = "Getriebe 0/0"
        '
        'RitzelTabelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1016, 698)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(1024, 728)
        Me.Name = "RitzelTabelle"
        Me.ShowInTaskbar = False
        Me.Text = "RitzelTabelle"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.RitzelRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RitzelRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabBar.ResumeLayout(False)
        Me.RitzelauswahlfilterTabPage.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.FilterUebernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterZuruecksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RitzelUebernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatentabelleRadPageViewPage.ResumeLayout(False)
        CType(Me.StandardSpaltenreihenfolgeButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandardsortierungButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpaltenfilterRadPageViewPage.ResumeLayout(False)
        CType(Me.SpaltenfilterZuruecksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandardSpaltenreihenfolgeButtonAlt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SortierungRadPageViewPage.ResumeLayout(False)
        CType(Me.StandardsortierungButtonAlt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.LayoutPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnzahlRitzelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TabBar As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RitzelauswahlfilterTabPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents DatentabelleRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents StandardSpaltenreihenfolgeButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents StandardsortierungButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SpaltenfilterRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents SpaltenfilterZuruecksetzenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents StandardSpaltenreihenfolgeButtonAlt As Telerik.WinControls.UI.RadButton
    Friend WithEvents SortierungRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents StandardsortierungButtonAlt As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents FilterUebernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents FilterZuruecksetzenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents RitzelUebernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AuslastungsfilterToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents GeometrieabgleichToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents RitzelRadGridView As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AnzahlRitzelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LayoutPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
End Class
End Namespace
