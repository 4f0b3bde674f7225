Imports Telerik.WinControls.UI

Namespace UI.Getriebe.Filter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Vorzugsoptionenfilter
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
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebetypGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.VorzugsgetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.HinweisRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.VerdrehspielCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.VerdrehspielBeschreibungRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SchmierungCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SchmierungBeschreibungRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AbtriebswelleRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.AbtriebswelleBeschreibungRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AbtriebswelleBeschreibung1RadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SpannsystemRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SpannsystemBeschreibungRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SpannsystemBeschreibung1RadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SpannsystemBeschreibung2RadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AusfuehrungAntriebRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.AusfuehrungAntriebBeschreibungRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AusfuehrungAntriebBeschreibung1RadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AnzahlGetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ZutreffendeGetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.UebernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GetriebetypGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetriebetypGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.HinweisRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerdrehspielCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerdrehspielBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchmierungCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchmierungBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbtriebswelleRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbtriebswelleBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbtriebswelleBeschreibung1RadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpannsystemRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpannsystemBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpannsystemBeschreibung1RadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpannsystemBeschreibung2RadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AusfuehrungAntriebRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AusfuehrungAntriebBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AusfuehrungAntriebBeschreibung1RadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 30000
        Me.ToolTip.BackColor = System.Drawing.Color.White
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GetriebetypGroupBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(859, 487)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GetriebetypGroupBox
        '
        Me.GetriebetypGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.GetriebetypGroupBox.Controls.Add(Me.TableLayoutPanel2)
        Me.GetriebetypGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebetypGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.GetriebetypGroupBox.HeaderText = ""
        Me.GetriebetypGroupBox.Location = New System.Drawing.Point(10, 10)
        Me.GetriebetypGroupBox.Margin = New System.Windows.Forms.Padding(10)
        Me.GetriebetypGroupBox.Name = "GetriebetypGroupBox"
        Me.GetriebetypGroupBox.Padding = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.GetriebetypGroupBox.Size = New System.Drawing.Size(839, 410)
        Me.GetriebetypGroupBox.TabIndex = 16
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.37001!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 77.62999!))
        Me.TableLayoutPanel2.Controls.Add(Me.VorzugsgetriebeLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.HinweisRadLabel, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.VerdrehspielCheckBox, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.VerdrehspielBeschreibungRadLabel, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SchmierungCheckBox, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.SchmierungBeschreibungRadLabel, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.AbtriebswelleRadCheckBox, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.AbtriebswelleBeschreibungRadLabel, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.AbtriebswelleBeschreibung1RadLabel, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.SpannsystemRadCheckBox, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.SpannsystemBeschreibungRadLabel, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.SpannsystemBeschreibung1RadLabel, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.SpannsystemBeschreibung2RadLabel, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.AusfuehrungAntriebRadCheckBox, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.AusfuehrungAntriebBeschreibungRadLabel, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.AusfuehrungAntriebBeschreibung1RadLabel, 1, 10)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 2)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 12
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(827, 406)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'VorzugsgetriebeLabel
        '
        Me.VorzugsgetriebeLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VorzugsgetriebeLabel.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.VorzugsgetriebeLabel, 2)
        Me.VorzugsgetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VorzugsgetriebeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.VorzugsgetriebeLabel.Location = New System.Drawing.Point(3, 0)
        Me.VorzugsgetriebeLabel.Name = "VorzugsgetriebeLabel"
        Me.VorzugsgetriebeLabel.Padding = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me.VorzugsgetriebeLabel.Size = New System.Drawing.Size(135, 41)
        Me.VorzugsgetriebeLabel.TabIndex = 68
        Me.VorzugsgetriebeLabel.Text = "Vorzugsgetriebe"
        '
        'HinweisRadLabel
        '
        Me.HinweisRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel2.SetColumnSpan(Me.HinweisRadLabel, 2)
        Me.HinweisRadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HinweisRadLabel.Location = New System.Drawing.Point(3, 44)
        Me.HinweisRadLabel.Name = "HinweisRadLabel"
        Me.HinweisRadLabel.Size = New System.Drawing.Size(60, 24)
        Me.HinweisRadLabel.TabIndex = 69
        Me.HinweisRadLabel.Text = "Hinweis"
        '
        'VerdrehspielCheckBox
        '
        Me.VerdrehspielCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VerdrehspielCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerdrehspielCheckBox.Location = New System.Drawing.Point(5, 74)
        Me.VerdrehspielCheckBox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.VerdrehspielCheckBox.Name = "VerdrehspielCheckBox"
        Me.VerdrehspielCheckBox.Size = New System.Drawing.Size(110, 24)
        Me.VerdrehspielCheckBox.TabIndex = 70
        Me.VerdrehspielCheckBox.Text = "Verdrehspiel:"
        '
        'VerdrehspielBeschreibungRadLabel
        '
        Me.VerdrehspielBeschreibungRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VerdrehspielBeschreibungRadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerdrehspielBeschreibungRadLabel.Location = New System.Drawing.Point(187, 74)
        Me.VerdrehspielBeschreibungRadLabel.Name = "VerdrehspielBeschreibungRadLabel"
        Me.VerdrehspielBeschreibungRadLabel.Size = New System.Drawing.Size(100, 24)
        Me.VerdrehspielBeschreibungRadLabel.TabIndex = 71
        Me.VerdrehspielBeschreibungRadLabel.Text = "Beschreibung"
        '
        'SchmierungCheckBox
        '
        Me.SchmierungCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SchmierungCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchmierungCheckBox.Location = New System.Drawing.Point(5, 104)
        Me.SchmierungCheckBox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.SchmierungCheckBox.Name = "SchmierungCheckBox"
        Me.SchmierungCheckBox.Size = New System.Drawing.Size(106, 24)
        Me.SchmierungCheckBox.TabIndex = 72
        Me.SchmierungCheckBox.Text = "Schmierung:"
        '
        'SchmierungBeschreibungRadLabel
        '
        Me.SchmierungBeschreibungRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SchmierungBeschreibungRadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchmierungBeschreibungRadLabel.Location = New System.Drawing.Point(187, 104)
        Me.SchmierungBeschreibungRadLabel.Name = "SchmierungBeschreibungRadLabel"
        Me.SchmierungBeschreibungRadLabel.Size = New System.Drawing.Size(100, 24)
        Me.SchmierungBeschreibungRadLabel.TabIndex = 73
        Me.SchmierungBeschreibungRadLabel.Text = "Beschreibung"
        '
        'AbtriebswelleRadCheckBox
        '
        Me.AbtriebswelleRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AbtriebswelleRadCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbtriebswelleRadCheckBox.Location = New System.Drawing.Point(5, 134)
        Me.AbtriebswelleRadCheckBox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.AbtriebswelleRadCheckBox.Name = "AbtriebswelleRadCheckBox"
        Me.AbtriebswelleRadCheckBox.Size = New System.Drawing.Size(117, 24)
        Me.AbtriebswelleRadCheckBox.TabIndex = 74
        Me.AbtriebswelleRadCheckBox.Text = "Abtriebswelle:"
        '
        'AbtriebswelleBeschreibungRadLabel
        '
        Me.AbtriebswelleBeschreibungRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AbtriebswelleBeschreibungRadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbtriebswelleBeschreibungRadLabel.Location = New System.Drawing.Point(187, 135)
        Me.AbtriebswelleBeschreibungRadLabel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.AbtriebswelleBeschreibungRadLabel.Name = "AbtriebswelleBeschreibungRadLabel"
        Me.AbtriebswelleBeschreibungRadLabel.Size = New System.Drawing.Size(100, 24)
        Me.AbtriebswelleBeschreibungRadLabel.TabIndex = 75
        Me.AbtriebswelleBeschreibungRadLabel.Text = "Beschreibung"
        '
        'AbtriebswelleBeschreibung1RadLabel
        '
        Me.AbtriebswelleBeschreibung1RadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AbtriebswelleBeschreibung1RadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbtriebswelleBeschreibung1RadLabel.Location = New System.Drawing.Point(187, 161)
        Me.AbtriebswelleBeschreibung1RadLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.AbtriebswelleBeschreibung1RadLabel.Name = "AbtriebswelleBeschreibung1RadLabel"
        Me.AbtriebswelleBeschreibung1RadLabel.Size = New System.Drawing.Size(100, 24)
        Me.AbtriebswelleBeschreibung1RadLabel.TabIndex = 76
        Me.AbtriebswelleBeschreibung1RadLabel.Text = "Beschreibung"
        '
        'SpannsystemRadCheckBox
        '
        Me.SpannsystemRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SpannsystemRadCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpannsystemRadCheckBox.Location = New System.Drawing.Point(5, 191)
        Me.SpannsystemRadCheckBox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.SpannsystemRadCheckBox.Name = "SpannsystemRadCheckBox"
        Me.SpannsystemRadCheckBox.Size = New System.Drawing.Size(115, 24)
        Me.SpannsystemRadCheckBox.TabIndex = 77
        Me.SpannsystemRadCheckBox.Text = "Spannsystem:"
        '
        'SpannsystemBeschreibungRadLabel
        '
        Me.SpannsystemBeschreibungRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SpannsystemBeschreibungRadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpannsystemBeschreibungRadLabel.Location = New System.Drawing.Point(187, 192)
        Me.SpannsystemBeschreibungRadLabel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.SpannsystemBeschreibungRadLabel.Name = "SpannsystemBeschreibungRadLabel"
        Me.SpannsystemBeschreibungRadLabel.Size = New System.Drawing.Size(100, 24)
        Me.SpannsystemBeschreibungRadLabel.TabIndex = 78
        Me.SpannsystemBeschreibungRadLabel.Text = "Beschreibung"
        '
        'SpannsystemBeschreibung1RadLabel
        '
        Me.SpannsystemBeschreibung1RadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SpannsystemBeschreibung1RadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpannsystemBeschreibung1RadLabel.Location = New System.Drawing.Point(187, 218)
        Me.SpannsystemBeschreibung1RadLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.SpannsystemBeschreibung1RadLabel.MaximumSize = New System.Drawing.Size(500, 60)
        Me.SpannsystemBeschreibung1RadLabel.Name = "SpannsystemBeschreibung1RadLabel"
        Me.SpannsystemBeschreibung1RadLabel.Size = New System.Drawing.Size(100, 24)
        Me.SpannsystemBeschreibung1RadLabel.TabIndex = 79
        Me.SpannsystemBeschreibung1RadLabel.Text = "Beschreibung"
        '
        'SpannsystemBeschreibung2RadLabel
        '
        Me.SpannsystemBeschreibung2RadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SpannsystemBeschreibung2RadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpannsystemBeschreibung2RadLabel.Location = New System.Drawing.Point(187, 242)
        Me.SpannsystemBeschreibung2RadLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.SpannsystemBeschreibung2RadLabel.MaximumSize = New System.Drawing.Size(500, 60)
        Me.SpannsystemBeschreibung2RadLabel.Name = "SpannsystemBeschreibung2RadLabel"
        Me.SpannsystemBeschreibung2RadLabel.Size = New System.Drawing.Size(100, 24)
        Me.SpannsystemBeschreibung2RadLabel.TabIndex = 80
        Me.SpannsystemBeschreibung2RadLabel.Text = "Beschreibung"
        '
        'AusfuehrungAntriebRadCheckBox
        '
        Me.AusfuehrungAntriebRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AusfuehrungAntriebRadCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AusfuehrungAntriebRadCheckBox.Location = New System.Drawing.Point(5, 272)
        Me.AusfuehrungAntriebRadCheckBox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.AusfuehrungAntriebRadCheckBox.Name = "AusfuehrungAntriebRadCheckBox"
        Me.AusfuehrungAntriebRadCheckBox.Size = New System.Drawing.Size(159, 24)
        Me.AusfuehrungAntriebRadCheckBox.TabIndex = 81
        Me.AusfuehrungAntriebRadCheckBox.Text = "Ausführung Antrieb:"
        '
        'AusfuehrungAntriebBeschreibungRadLabel
        '
        Me.AusfuehrungAntriebBeschreibungRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AusfuehrungAntriebBeschreibungRadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AusfuehrungAntriebBeschreibungRadLabel.Location = New System.Drawing.Point(187, 273)
        Me.AusfuehrungAntriebBeschreibungRadLabel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.AusfuehrungAntriebBeschreibungRadLabel.Name = "AusfuehrungAntriebBeschreibungRadLabel"
        Me.AusfuehrungAntriebBeschreibungRadLabel.Size = New System.Drawing.Size(100, 24)
        Me.AusfuehrungAntriebBeschreibungRadLabel.TabIndex = 82
        Me.AusfuehrungAntriebBeschreibungRadLabel.Text = "Beschreibung"
        '
        'AusfuehrungAntriebBeschreibung1RadLabel
        '
        Me.AusfuehrungAntriebBeschreibung1RadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AusfuehrungAntriebBeschreibung1RadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AusfuehrungAntriebBeschreibung1RadLabel.Location = New System.Drawing.Point(187, 299)
        Me.AusfuehrungAntriebBeschreibung1RadLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.AusfuehrungAntriebBeschreibung1RadLabel.Name = "AusfuehrungAntriebBeschreibung1RadLabel"
        Me.AusfuehrungAntriebBeschreibung1RadLabel.Size = New System.Drawing.Size(100, 24)
        Me.AusfuehrungAntriebBeschreibung1RadLabel.TabIndex = 83
        Me.AusfuehrungAntriebBeschreibung1RadLabel.Text = "Beschreibung"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.AnzahlGetriebeLabel, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ZutreffendeGetriebeLabel, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.UebernehmenButton, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.AbbrechenButton, 4, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 433)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(853, 51)
        Me.TableLayoutPanel3.TabIndex = 17
        '
        'AnzahlGetriebeLabel
        '
        Me.AnzahlGetriebeLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AnzahlGetriebeLabel.AutoSize = True
        Me.AnzahlGetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.AnzahlGetriebeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AnzahlGetriebeLabel.Location = New System.Drawing.Point(188, 15)
        Me.AnzahlGetriebeLabel.Name = "AnzahlGetriebeLabel"
        Me.AnzahlGetriebeLabel.Size = New System.Drawing.Size(19, 21)
        Me.AnzahlGetriebeLabel.TabIndex = 72
        Me.AnzahlGetriebeLabel.Text = "0"
        '
        'ZutreffendeGetriebeLabel
        '
        Me.ZutreffendeGetriebeLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ZutreffendeGetriebeLabel.AutoSize = True
        Me.ZutreffendeGetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZutreffendeGetriebeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ZutreffendeGetriebeLabel.Location = New System.Drawing.Point(8, 15)
        Me.ZutreffendeGetriebeLabel.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me.ZutreffendeGetriebeLabel.Name = "ZutreffendeGetriebeLabel"
        Me.ZutreffendeGetriebeLabel.Size = New System.Drawing.Size(174, 21)
        Me.ZutreffendeGetriebeLabel.TabIndex = 71
        Me.ZutreffendeGetriebeLabel.Text = "Zutreffende Getriebe:"
        '
        'UebernehmenButton
        '
        Me.UebernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UebernehmenButton.Location = New System.Drawing.Point(572, 9)
        Me.UebernehmenButton.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.UebernehmenButton.Name = "UebernehmenButton"
        Me.UebernehmenButton.Size = New System.Drawing.Size(129, 33)
        Me.UebernehmenButton.TabIndex = 73
        Me.UebernehmenButton.Text = "Übernehmen"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(714, 9)
        Me.AbbrechenButton.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
        Me.AbbrechenButton.TabIndex = 74
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'Vorzugsoptionenfilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(859, 487)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Vorzugsoptionenfilter"
        Me.Text = "VorzugsoptionenfilterJG"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.GetriebetypGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetriebetypGroupBox.ResumeLayout(False)
        Me.GetriebetypGroupBox.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.HinweisRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerdrehspielCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerdrehspielBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchmierungCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchmierungBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbtriebswelleRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbtriebswelleBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbtriebswelleBeschreibung1RadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpannsystemRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpannsystemBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpannsystemBeschreibung1RadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpannsystemBeschreibung2RadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AusfuehrungAntriebRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AusfuehrungAntriebBeschreibungRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AusfuehrungAntriebBeschreibung1RadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip As Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel1 As DoubleBufferedTableLayoutPanel
    Protected WithEvents GetriebetypGroupBox As RadGroupBox
    Friend WithEvents TableLayoutPanel2 As DoubleBufferedTableLayoutPanel
    Friend WithEvents VorzugsgetriebeLabel As RadLabel
    Friend WithEvents HinweisRadLabel As RadLabel
    Friend WithEvents VerdrehspielCheckBox As RadCheckBox
    Friend WithEvents VerdrehspielBeschreibungRadLabel As RadLabel
    Friend WithEvents SchmierungCheckBox As RadCheckBox
    Friend WithEvents SchmierungBeschreibungRadLabel As RadLabel
    Friend WithEvents AbtriebswelleRadCheckBox As RadCheckBox
    Friend WithEvents AbtriebswelleBeschreibungRadLabel As RadLabel
    Friend WithEvents AbtriebswelleBeschreibung1RadLabel As RadLabel
    Friend WithEvents SpannsystemRadCheckBox As RadCheckBox
    Friend WithEvents SpannsystemBeschreibungRadLabel As RadLabel
    Friend WithEvents SpannsystemBeschreibung1RadLabel As RadLabel
    Friend WithEvents SpannsystemBeschreibung2RadLabel As RadLabel
    Friend WithEvents AusfuehrungAntriebRadCheckBox As RadCheckBox
    Friend WithEvents AusfuehrungAntriebBeschreibungRadLabel As RadLabel
    Friend WithEvents AusfuehrungAntriebBeschreibung1RadLabel As RadLabel
    Friend WithEvents TableLayoutPanel3 As DoubleBufferedTableLayoutPanel
    Friend WithEvents ZutreffendeGetriebeLabel As RadLabel
    Friend WithEvents AnzahlGetriebeLabel As RadLabel
    Friend WithEvents UebernehmenButton As RadButton
    Friend WithEvents AbbrechenButton As RadButton
End Class
End Namespace
