Namespace UI.Getriebe
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetriebeTabelle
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
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewProgressBarColumn1 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim GridViewProgressBarColumn2 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim GridViewDecimalColumn4 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn5 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn6 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewProgressBarColumn3 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim GridViewProgressBarColumn4 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim GridViewProgressBarColumn5 As NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn = New NORROVIO.UI.Grid.ProgressBar.ProgressBarColumn()
        Dim GridViewDecimalColumn7 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn8 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn9 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn10 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn11 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn12 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn13 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn14 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn15 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeRadGridView = New Telerik.WinControls.UI.RadGridView()
        Me.TabBar = New Telerik.WinControls.UI.RadPageView()
        Me.GetriebeauswahlfilterTabPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.StandardgetriebeToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.FilterÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.ProduktfilterToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.FilterZurücksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.AuslastungsfilterToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.GetriebeÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.GeometrieabgleichToggleButton = New NORROVIO.UI.Controls.FilterToggleButton()
        Me.DatentabelleRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.StandardSpaltenreihenfolgeButton = New Telerik.WinControls.UI.RadButton()
        Me.StandardsortierungButton = New Telerik.WinControls.UI.RadButton()
        Me.SpaltenfilterTabPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SpaltenfilterZuruecksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.StandardSpaltenreihenfolgeButtonAlt = New Telerik.WinControls.UI.RadButton()
        Me.SortierungTabPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.StandardsortierungButtonAlt = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeBaureiheBeschreibungRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GetriebeBaureihePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.AnzahlGetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        DirectCast(Me.GetriebeRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.GetriebeRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.TabBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBar.SuspendLayout()
        Me.GetriebeauswahlfilterTabPage.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        DirectCast(Me.FilterÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.FilterZurücksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.GetriebeÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DatentabelleRadPageViewPage.SuspendLayout()
        DirectCast(Me.StandardSpaltenreihenfolgeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.StandardsortierungButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpaltenfilterTabPage.SuspendLayout()
        DirectCast(Me.SpaltenfilterZuruecksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.StandardSpaltenreihenfolgeButtonAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SortierungTabPage.SuspendLayout()
        DirectCast(Me.StandardsortierungButtonAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        DirectCast(Me.GetriebeBaureiheBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.GetriebeBaureihePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.AnzahlGetriebeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GetriebeRadGridView, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TabBar, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 700)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GetriebeRadGridView
        '
        Me.GetriebeRadGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GetriebeRadGridView.BackColor = System.Drawing.SystemColors.Control
        Me.GetriebeRadGridView.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetriebeRadGridView.EnableCustomSorting = True
        Me.GetriebeRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GetriebeRadGridView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetriebeRadGridView.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
        Me.GetriebeRadGridView.Location = New System.Drawing.Point(3, 172)
        '
        'GetriebeRadGridView
        '
        Me.GetriebeRadGridView.ClipboardCopyMode = Telerik.WinControls.UI.GridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        '
        'GetriebeRadGridView.MasterTemplate
        '
        Me.GetriebeRadGridView.MasterTemplate.AddNewRowPosition = Telerik.WinControls.UI.SystemRowPosition.Bottom
        Me.GetriebeRadGridView.MasterTemplate.AllowAddNewRow = False
        Me.GetriebeRadGridView.MasterTemplate.AllowDeleteRow = False
        Me.GetriebeRadGridView.MasterTemplate.AllowEditRow = False
        Me.GetriebeRadGridView.MasterTemplate.AllowRowResize = False
        Me.GetriebeRadGridView.MasterTemplate.ClipboardCopyMode = Telerik.WinControls.UI.GridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Getriebe.Produktschluessel"
        GridViewTextBoxColumn1.HeaderText = "norrovio_Produktschluessel"
        GridViewTextBoxColumn1.Name = "Produktschluessel"
        GridViewTextBoxColumn1.Width = 170
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Getriebe.Serie"
        GridViewTextBoxColumn2.HeaderText = "Regelstrecke_Baureihe"
        GridViewTextBoxColumn2.Name = "Serie"
        GridViewTextBoxColumn2.Width = 70
        GridViewDecimalColumn1.EnableExpressionEditor = False
        GridViewDecimalColumn1.FieldName = "Getriebe.Baugroesse"
        GridViewDecimalColumn1.HeaderText = "Regelstrecke_GetriebeBaugröße"
        GridViewDecimalColumn1.Name = "Baugroesse"
        GridViewDecimalColumn1.ShowUpDownButtons = False
        GridViewDecimalColumn1.Width = 70
        GridViewDecimalColumn2.EnableExpressionEditor = False
        GridViewDecimalColumn2.FieldName = "Getriebe.AnzStufen"
        GridViewDecimalColumn2.HeaderText = "norrovio_lblAnzStufen"
        GridViewDecimalColumn2.Name = "AnzStufen"
        GridViewDecimalColumn2.ShowUpDownButtons = False
        GridViewDecimalColumn2.Width = 70
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Getriebe.Uebersetzung"
        GridViewTextBoxColumn3.HeaderText = "Regelstrecke_GetriebeÜbersetzung"
        GridViewTextBoxColumn3.Name = "Uebersetzung"
        GridViewTextBoxColumn3.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        GridViewTextBoxColumn3.Width = 70
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "Getriebe.OP_S"
        GridViewTextBoxColumn4.HeaderText = "Regelstrecke_Schmierung"
        GridViewTextBoxColumn4.Name = "OP_S"
        GridViewTextBoxColumn4.Width = 78
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "Getriebe.OP_An"
        GridViewTextBoxColumn5.HeaderText = "Regelstrecke_AusführungAntrieb"
        GridViewTextBoxColumn5.Name = "OP_An"
        GridViewTextBoxColumn5.Width = 95
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "Getriebe.OP_AbF"
        GridViewTextBoxColumn6.HeaderText = "Regelstrecke_AusführungAbtriebsflansch"
        GridViewTextBoxColumn6.Name = "OP_AbF"
        GridViewTextBoxColumn6.Width = 96
        GridViewDecimalColumn3.EnableExpressionEditor = False
        GridViewDecimalColumn3.FieldName = "Getriebe.D30"
        GridViewDecimalColumn3.HeaderText = "norrovio_lblMotorwellendurchm"
        GridViewDecimalColumn3.Name = "D30"
        GridViewDecimalColumn3.ShowUpDownButtons = False
        GridViewDecimalColumn3.Width = 144
        GridViewProgressBarColumn1.EnableExpressionEditor = False
        GridViewProgressBarColumn1.FieldName = "AuslastungT2Z"
        GridViewProgressBarColumn1.HeaderText = "NORROVIO_Getriebe_T2Z"
        GridViewProgressBarColumn1.Name = "AuslastungT2Z"
        GridViewProgressBarColumn1.ShowUpDownButtons = False
        GridViewProgressBarColumn1.Width = 113
        GridViewProgressBarColumn2.EnableExpressionEditor = False
        GridViewProgressBarColumn2.FieldName = "AuslastungT2max"
        GridViewProgressBarColumn2.HeaderText = "NORROVIO_Getriebe_T2max"
        GridViewProgressBarColumn2.Name = "AuslastungT2max"
        GridViewProgressBarColumn2.ShowUpDownButtons = False
        GridViewProgressBarColumn2.Width = 113
        GridViewDecimalColumn4.EnableExpressionEditor = False
        GridViewDecimalColumn4.FieldName = "T2D"
        GridViewDecimalColumn4.HeaderText = "NORROVIO_Getriebe_T2D"
        GridViewDecimalColumn4.Name = "T2D"
        GridViewDecimalColumn4.Width = 128
        GridViewDecimalColumn5.EnableExpressionEditor = False
        GridViewDecimalColumn5.FieldName = "Getriebe.T2Not"
        GridViewDecimalColumn5.HeaderText = "norrovio_lblNotAusNenndrehmoment"
        GridViewDecimalColumn5.Name = "T2Not"
        GridViewDecimalColumn5.ShowUpDownButtons = False
        GridViewDecimalColumn5.Width = 80
        GridViewDecimalColumn6.EnableExpressionEditor = False
        GridViewDecimalColumn6.FieldName = "n1D"
        GridViewDecimalColumn6.HeaderText = "NORROVIO_Getriebe_n1D"
        GridViewDecimalColumn6.Name = "n1D"
        GridViewDecimalColumn6.ShowUpDownButtons = False
        GridViewDecimalColumn6.Width = 80
        GridViewProgressBarColumn3.EnableExpressionEditor = False
        GridViewProgressBarColumn3.FieldName = "Auslastungn1Max"
        GridViewProgressBarColumn3.HeaderText = "NORROVIO_MaxMechanischeAntriebsdrehzahl"
        GridViewProgressBarColumn3.Name = "Auslastungn1Max"
        GridViewProgressBarColumn3.ShowUpDownButtons = False
        GridViewProgressBarColumn3.Width = 149
        GridViewProgressBarColumn4.EnableExpressionEditor = False
        GridViewProgressBarColumn4.FieldName = "AuslastungLebensdauer"
        GridViewProgressBarColumn4.HeaderText = "Maß_Lebensdauer"
        GridViewProgressBarColumn4.Name = "AuslastungLebensdauer"
        GridViewProgressBarColumn4.ShowUpDownButtons = False
        GridViewProgressBarColumn4.Width = 113
        GridViewProgressBarColumn5.EnableExpressionEditor = False
        GridViewProgressBarColumn5.FieldName = "Lambda"
        GridViewProgressBarColumn5.HeaderText = "Lambda"
        GridViewProgressBarColumn5.Name = "Lambda"
        GridViewProgressBarColumn5.ShowUpDownButtons = False
        GridViewProgressBarColumn5.Width = 113
        GridViewDecimalColumn7.EnableExpressionEditor = False
        GridViewDecimalColumn7.FieldName = "Getriebe.Verdrehspiel"
        GridViewDecimalColumn7.HeaderText = "Maß_Verdrehspiel"
        GridViewDecimalColumn7.Name = "Verdrehspiel"
        GridViewDecimalColumn7.ShowUpDownButtons = False
        GridViewDecimalColumn7.Width = 80
        GridViewDecimalColumn8.EnableExpressionEditor = False
        GridViewDecimalColumn8.FieldName = "Getriebe.cT2"
        GridViewDecimalColumn8.HeaderText = "norrovio_lblVerdrehsteifigkeit"
        GridViewDecimalColumn8.Name = "cT2"
        GridViewDecimalColumn8.ShowUpDownButtons = False
        GridViewDecimalColumn8.Width = 100
        GridViewDecimalColumn9.DecimalPlaces = 3
        GridViewDecimalColumn9.EnableExpressionEditor = False
        GridViewDecimalColumn9.FieldName = "Getriebe.J1"
        GridViewDecimalColumn9.HeaderText = "norrovio_lblMassentraegheit"
        GridViewDecimalColumn9.Name = "J1"
        GridViewDecimalColumn9.ShowUpDownButtons = False
        GridViewDecimalColumn9.Width = 143
        GridViewDecimalColumn10.EnableExpressionEditor = False
        GridViewDecimalColumn10.FieldName = "Getriebe.Masse"
        GridViewDecimalColumn10.HeaderText = "Maß_Masse"
        GridViewDecimalColumn10.Name = "Masse"
        GridViewDecimalColumn10.ShowUpDownButtons = False
        GridViewDecimalColumn10.Width = 100
        GridViewDecimalColumn11.EnableExpressionEditor = False
        GridViewDecimalColumn11.FieldName = "Getriebe.Wirkungsgrad"
        GridViewDecimalColumn11.HeaderText = "Maß_Wirkungsgrad"
        GridViewDecimalColumn11.Name = "Wirkungsgrad"
        GridViewDecimalColumn11.ShowUpDownButtons = False
        GridViewDecimalColumn11.Width = 80
        GridViewDecimalColumn12.EnableExpressionEditor = False
        GridViewDecimalColumn12.FieldName = "Getriebe.Frmax_Ab"
        GridViewDecimalColumn12.HeaderText = "norrovio_lblFrmaxAb"
        GridViewDecimalColumn12.Name = "Frmax_Ab"
        GridViewDecimalColumn12.ShowUpDownButtons = False
        GridViewDecimalColumn12.Width = 100
        GridViewDecimalColumn13.EnableExpressionEditor = False
        GridViewDecimalColumn13.FieldName = "Getriebe.Famax_Ab"
        GridViewDecimalColumn13.HeaderText = "norrovio_lblFamaxAb"
        GridViewDecimalColumn13.Name = "Famax_Ab"
        GridViewDecimalColumn13.ShowUpDownButtons = False
        GridViewDecimalColumn13.Width = 100
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "Getriebe.Schutzart"
        GridViewTextBoxColumn7.HeaderText = "norrovio_Schutzart"
        GridViewTextBoxColumn7.Name = "Schutzart"
        GridViewTextBoxColumn7.Width = 70
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "GeraeuschUebersetzt"
        GridViewTextBoxColumn8.HeaderText = "norrovio_UC_NOI"
        GridViewTextBoxColumn8.HeaderTextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewTextBoxColumn8.Name = "GeraeuschUebersetzt"
        GridViewTextBoxColumn8.ReadOnly = True
        GridViewTextBoxColumn8.Width = 110
        GridViewDecimalColumn14.EnableExpressionEditor = False
        GridViewDecimalColumn14.FieldName = "Getriebe.Preis"
        GridViewDecimalColumn14.HeaderText = "norrovio_lblPreis"
        GridViewDecimalColumn14.Name = "Preis"
        GridViewDecimalColumn14.ShowUpDownButtons = False
        GridViewDecimalColumn14.Width = 85
        GridViewDecimalColumn15.EnableExpressionEditor = False
        GridViewDecimalColumn15.FieldName = "Getriebe.T1_leer"
        GridViewDecimalColumn15.HeaderText = "NORROVIO_Druck_LeerlaufMoment"
        GridViewDecimalColumn15.Name = "T1_leer"
        GridViewDecimalColumn15.ShowUpDownButtons = False
        GridViewDecimalColumn15.Width = 100
        Me.GetriebeRadGridView.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewDecimalColumn1, GridViewDecimalColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewDecimalColumn3, GridViewProgressBarColumn1, GridViewProgressBarColumn2, GridViewDecimalColumn4, GridViewDecimalColumn5, GridViewDecimalColumn6, GridViewProgressBarColumn3, GridViewProgressBarColumn4, GridViewProgressBarColumn5, GridViewDecimalColumn7, GridViewDecimalColumn8, GridViewDecimalColumn9, GridViewDecimalColumn10, GridViewDecimalColumn11, GridViewDecimalColumn12, GridViewDecimalColumn13, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewDecimalColumn14, GridViewDecimalColumn15})
        Me.GetriebeRadGridView.MasterTemplate.EnableCustomSorting = True
        Me.GetriebeRadGridView.MasterTemplate.EnableFiltering = True
        Me.GetriebeRadGridView.MasterTemplate.MultiSelect = True
        Me.GetriebeRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GetriebeRadGridView.Name = "GetriebeRadGridView"
        Me.GetriebeRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetriebeRadGridView.Size = New System.Drawing.Size(1010, 477)
        Me.GetriebeRadGridView.TabIndex = 6
        '
        'TabBar
        '
        Me.TabBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabBar.Controls.Add(Me.GetriebeauswahlfilterTabPage)
        Me.TabBar.Controls.Add(Me.DatentabelleRadPageViewPage)
        Me.TabBar.Controls.Add(Me.SpaltenfilterTabPage)
        Me.TabBar.Controls.Add(Me.SortierungTabPage)
        Me.TabBar.DefaultPage = Me.GetriebeauswahlfilterTabPage
        Me.TabBar.Location = New System.Drawing.Point(3, 3)
        Me.TabBar.Name = "TabBar"
        Me.TabBar.SelectedPage = Me.GetriebeauswahlfilterTabPage
        Me.TabBar.Size = New System.Drawing.Size(1010, 163)
        Me.TabBar.TabIndex = 5
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).ShowItemPinButton = False
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).ItemAlignment = Telerik.WinControls.UI.StripViewItemAlignment.[Near]
        CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripAlignment = Telerik.WinControls.UI.StripViewAlignment.Top
        CType(CType(Me.TabBar.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement), Telerik.WinControls.UI.RadPageViewElement).ShowItemCloseButton = False
        '
        'GetriebeauswahlfilterTabPage
        '
        Me.GetriebeauswahlfilterTabPage.BackColor = System.Drawing.Color.White
        Me.GetriebeauswahlfilterTabPage.Controls.Add(Me.TableLayoutPanel2)
        Me.GetriebeauswahlfilterTabPage.ItemSize = New System.Drawing.SizeF(99.0!, 28.0!)
        Me.GetriebeauswahlfilterTabPage.Location = New System.Drawing.Point(10, 37)
        Me.GetriebeauswahlfilterTabPage.Name = "GetriebeauswahlfilterTabPage"
        Me.GetriebeauswahlfilterTabPage.Size = New System.Drawing.Size(989, 115)
        Me.GetriebeauswahlfilterTabPage.Text = "Getriebeauswahl"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.StandardgetriebeToggleButton, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FilterÜbernehmenButton, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ProduktfilterToggleButton, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FilterZurücksetzenButton, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AuslastungsfilterToggleButton, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GetriebeÜbernehmenButton, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GeometrieabgleichToggleButton, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(989, 115)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'StandardgetriebeToggleButton
        '
        Me.StandardgetriebeToggleButton.AutoSize = True
        Me.StandardgetriebeToggleButton.BackColor = System.Drawing.Color.White
        Me.StandardgetriebeToggleButton.Image = Global.NORROVIO.My.Resources.Res_Tabellenforms.Vorzugsgetriebe_inaktiv
        Me.StandardgetriebeToggleButton.IsToggled = False
        Me.StandardgetriebeToggleButton.Location = New System.Drawing.Point(429, 1)
        Me.StandardgetriebeToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.StandardgetriebeToggleButton.Name = "StandardgetriebeToggleButton"
        Me.StandardgetriebeToggleButton.Size = New System.Drawing.Size(136, 112)
        Me.StandardgetriebeToggleButton.TabIndex = 12
        Me.StandardgetriebeToggleButton.Text = "Nur Vorzugsgetriebe"
        '
        'FilterÜbernehmenButton
        '
        Me.FilterÜbernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterÜbernehmenButton.Image = Global.NORROVIO.My.Resources.Res_Tabellenforms.Filter_uebernehmen
        Me.FilterÜbernehmenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.FilterÜbernehmenButton.Location = New System.Drawing.Point(596, 3)
        Me.FilterÜbernehmenButton.Name = "FilterÜbernehmenButton"
        Me.FilterÜbernehmenButton.Size = New System.Drawing.Size(126, 108)
        Me.FilterÜbernehmenButton.TabIndex = 11
        Me.FilterÜbernehmenButton.Text = "Filter übernehmen"
        Me.FilterÜbernehmenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'ProduktfilterToggleButton
        '
        Me.ProduktfilterToggleButton.AutoSize = True
        Me.ProduktfilterToggleButton.BackColor = System.Drawing.Color.White
        Me.ProduktfilterToggleButton.Image = Global.NORROVIO.My.Resources.Res_Tabellenforms.Produktfilter_Getriebe_inaktiv
        Me.ProduktfilterToggleButton.IsToggled = False
        Me.ProduktfilterToggleButton.Location = New System.Drawing.Point(3, 1)
        Me.ProduktfilterToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.ProduktfilterToggleButton.Name = "ProduktfilterToggleButton"
        Me.ProduktfilterToggleButton.Size = New System.Drawing.Size(136, 112)
        Me.ProduktfilterToggleButton.TabIndex = 6
        Me.ProduktfilterToggleButton.Text = "Produktfilter"
        '
        'FilterZurücksetzenButton
        '
        Me.FilterZurücksetzenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterZurücksetzenButton.Image = Global.NORROVIO.My.Resources.Res_Tabellenforms.Filter_zuruecksetzen
        Me.FilterZurücksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.FilterZurücksetzenButton.Location = New System.Drawing.Point(728, 3)
        Me.FilterZurücksetzenButton.Name = "FilterZurücksetzenButton"
        Me.FilterZurücksetzenButton.Size = New System.Drawing.Size(126, 108)
        Me.FilterZurücksetzenButton.TabIndex = 9
        Me.FilterZurücksetzenButton.Text = "Filter zurücksetzen"
        Me.FilterZurücksetzenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'AuslastungsfilterToggleButton
        '
        Me.AuslastungsfilterToggleButton.AutoSize = True
        Me.AuslastungsfilterToggleButton.BackColor = System.Drawing.Color.White
        Me.AuslastungsfilterToggleButton.Image = Global.NORROVIO.My.Resources.Res_Tabellenforms.Auslastungsfilter_inaktiv
        Me.AuslastungsfilterToggleButton.IsToggled = False
        Me.AuslastungsfilterToggleButton.Location = New System.Drawing.Point(145, 1)
        Me.AuslastungsfilterToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.AuslastungsfilterToggleButton.Name = "AuslastungsfilterToggleButton"
        Me.AuslastungsfilterToggleButton.Size = New System.Drawing.Size(136, 112)
        Me.AuslastungsfilterToggleButton.TabIndex = 7
        Me.AuslastungsfilterToggleButton.Text = "Auslastungsfilter"
        '
        'GetriebeÜbernehmenButton
        '
        Me.GetriebeÜbernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetriebeÜbernehmenButton.Image = Global.NORROVIO.My.Resources.Res_Tabellenforms.Getriebe_uebernehmen
        Me.GetriebeÜbernehmenButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.GetriebeÜbernehmenButton.Location = New System.Drawing.Point(860, 3)
        Me.GetriebeÜbernehmenButton.Name = "GetriebeÜbernehmenButton"
        Me.GetriebeÜbernehmenButton.Size = New System.Drawing.Size(126, 108)
        Me.GetriebeÜbernehmenButton.TabIndex = 10
        Me.GetriebeÜbernehmenButton.Text = "Getriebe übernehmen"
        Me.GetriebeÜbernehmenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'GeometrieabgleichToggleButton
        '
        Me.GeometrieabgleichToggleButton.AutoSize = True
        Me.GeometrieabgleichToggleButton.BackColor = System.Drawing.Color.White
        Me.GeometrieabgleichToggleButton.Image = Global.NORROVIO.My.Resources.Res_Tabellenforms.Geometrieabgleich_inaktiv
        Me.GeometrieabgleichToggleButton.IsToggled = False
        Me.GeometrieabgleichToggleButton.Location = New System.Drawing.Point(287, 1)
        Me.GeometrieabgleichToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.GeometrieabgleichToggleButton.Name = "GeometrieabgleichToggleButton"
        Me.GeometrieabgleichToggleButton.Size = New System.Drawing.Size(136, 112)
        Me.GeometrieabgleichToggleButton.TabIndex = 8
        Me.GeometrieabgleichToggleButton.Text = "Geometrieabgleich"
        '
        'DatentabelleRadPageViewPage
        '
        Me.DatentabelleRadPageViewPage.Controls.Add(Me.StandardSpaltenreihenfolgeButton)
        Me.DatentabelleRadPageViewPage.Controls.Add(Me.StandardsortierungButton)
        Me.DatentabelleRadPageViewPage.ItemSize = New System.Drawing.SizeF(80.0!, 28.0!)
        Me.DatentabelleRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.DatentabelleRadPageViewPage.Name = "DatentabelleRadPageViewPage"
        Me.DatentabelleRadPageViewPage.Size = New System.Drawing.Size(989, 115)
        Me.DatentabelleRadPageViewPage.Text = "Datentabelle"
        '
        'StandardSpaltenreihenfolgeButton
        '
        Me.StandardSpaltenreihenfolgeButton.Image = Global.NORROVIO.My.Resources.Res_Toolbar.Spaltenfilter_Standard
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
        Me.StandardsortierungButton.Image = Global.NORROVIO.My.Resources.Res_Toolbar.Sortierung_Standard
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
        Me.SpaltenfilterZuruecksetzenButton.Image = Global.NORROVIO.My.Resources.Res_Toolbar.Spaltenfilter_Zuruecksetzen
        Me.SpaltenfilterZuruecksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.SpaltenfilterZuruecksetzenButton.Location = New System.Drawing.Point(3, 17)
        Me.SpaltenfilterZuruecksetzenButton.Name = "SpaltenfilterZuruecksetzenButton"
        Me.SpaltenfilterZuruecksetzenButton.Size = New System.Drawing.Size(170, 80)
        Me.SpaltenfilterZuruecksetzenButton.TabIndex = 11
        Me.SpaltenfilterZuruecksetzenButton.Text = "Spaltenfilter zruücksetzen"
        Me.SpaltenfilterZuruecksetzenButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'StandardSpaltenreihenfolgeButtonAlt
        '
        Me.StandardSpaltenreihenfolgeButtonAlt.Image = Global.NORROVIO.My.Resources.Res_Toolbar.Spaltenfilter_Standard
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
        Me.StandardsortierungButtonAlt.Image = Global.NORROVIO.My.Resources.Res_Toolbar.Sortierung_Standard
        Me.StandardsortierungButtonAlt.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.StandardsortierungButtonAlt.Location = New System.Drawing.Point(3, 17)
        Me.StandardsortierungButtonAlt.Name = "StandardsortierungButtonAlt"
        Me.StandardsortierungButtonAlt.Size = New System.Drawing.Size(170, 80)
        Me.StandardsortierungButtonAlt.TabIndex = 9
        Me.StandardsortierungButtonAlt.Text = "Standardsortierung"
        Me.StandardsortierungButtonAlt.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.GetriebeBaureiheBeschreibungRadLabel, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GetriebeBaureihePictureBox, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.AnzahlGetriebeLabel, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 652)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1016, 48)
        Me.TableLayoutPanel4.TabIndex = 7
        '
        'GetriebeBaureiheBeschreibungRadLabel
        '
        Me.GetriebeBaureiheBeschreibungRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.GetriebeBaureiheBeschreibungRadLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetriebeBaureiheBeschreibungRadLabel.Location = New System.Drawing.Point(244, 15)
        Me.GetriebeBaureiheBeschreibungRadLabel.Name = "GetriebeBaureiheBeschreibungRadLabel"
        Me.GetriebeBaureiheBeschreibungRadLabel.Size = New System.Drawing.Size(206, 18)
        Me.GetriebeBaureiheBeschreibungRadLabel.TabIndex = 8
        Me.GetriebeBaureiheBeschreibungRadLabel.Text = "GetriebeBaureiheBeschreibungRadLabel"
        '
        'GetriebeBaureihePictureBox
        '
        Me.GetriebeBaureihePictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GetriebeBaureihePictureBox.DefaultImage = Nothing
        Me.GetriebeBaureihePictureBox.DefaultSvgImageXml = ""
        Me.GetriebeBaureihePictureBox.DefaultText = Nothing
        Me.GetriebeBaureihePictureBox.Location = New System.Drawing.Point(196, 3)
        Me.GetriebeBaureihePictureBox.Name = "GetriebeBaureihePictureBox"
        Me.GetriebeBaureihePictureBox.Size = New System.Drawing.Size(42, 42)
        Me.GetriebeBaureihePictureBox.TabIndex = 7
        Me.GetriebeBaureihePictureBox.TabStop = False
        '
        'AnzahlGetriebeLabel
        '
        Me.AnzahlGetriebeLabel.AutoSize = False
        Me.AnzahlGetriebeLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AnzahlGetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnzahlGetriebeLabel.Location = New System.Drawing.Point(3, 3)
        Me.AnzahlGetriebeLabel.Name = "AnzahlGetriebeLabel"
        Me.AnzahlGetriebeLabel.Size = New System.Drawing.Size(187, 42)
        Me.AnzahlGetriebeLabel.TabIndex = 6
        Me.AnzahlGetriebeLabel.Text = "Getriebe 0/0"
        '
        'GetriebeTabelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1016, 700)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(1024, 728)
        Me.Name = "GetriebeTabelle"
        Me.ShowInTaskbar = False
        Me.Text = "GetriebeTabelle"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        DirectCast(Me.GetriebeRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.GetriebeRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.TabBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabBar.ResumeLayout(False)
        Me.GetriebeauswahlfilterTabPage.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        DirectCast(Me.FilterÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.FilterZurücksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.GetriebeÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatentabelleRadPageViewPage.ResumeLayout(False)
        DirectCast(Me.StandardSpaltenreihenfolgeButton, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.StandardsortierungButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpaltenfilterTabPage.ResumeLayout(False)
        DirectCast(Me.SpaltenfilterZuruecksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.StandardSpaltenreihenfolgeButtonAlt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SortierungTabPage.ResumeLayout(False)
        DirectCast(Me.StandardsortierungButtonAlt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        DirectCast(Me.GetriebeBaureiheBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.GetriebeBaureihePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.AnzahlGetriebeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TabBar As Telerik.WinControls.UI.RadPageView
    Friend WithEvents GetriebeauswahlfilterTabPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents StandardgetriebeToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents FilterÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ProduktfilterToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents FilterZurücksetzenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AuslastungsfilterToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents GetriebeÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents GeometrieabgleichToggleButton As NORROVIO.UI.Controls.FilterToggleButton
    Friend WithEvents DatentabelleRadPageViewPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents StandardSpaltenreihenfolgeButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents StandardsortierungButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SpaltenfilterTabPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents SpaltenfilterZuruecksetzenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents StandardSpaltenreihenfolgeButtonAlt As Telerik.WinControls.UI.RadButton
    Friend WithEvents SortierungTabPage As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents StandardsortierungButtonAlt As Telerik.WinControls.UI.RadButton
    Friend WithEvents GetriebeRadGridView As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AnzahlGetriebeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GetriebeBaureihePictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents GetriebeBaureiheBeschreibungRadLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
