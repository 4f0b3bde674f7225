Namespace UI.Getriebe.Filter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Auslastungsfilter
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ÜbersetzungGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.WellensicherheitTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.Label13 = New Telerik.WinControls.UI.RadLabel()
        Me.WellensicherheitCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.LebensdauerTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.Label4 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungLebensdauerTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.Label5 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungLebensdauerCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.MaxAntriebsdrehzahlTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.Label8 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungMaxAntriebsdrehzahlTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.Label9 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungMaxAntriebsdrehzahlCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.MaxAbtriebsdrehmomentTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.Label1 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungMaxAbtriebsdrehmomentTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.Label6 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.ZyklusabtriebsdrehmomentTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.Label2 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungZyklusabtriebsdrehmomentTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.Label15 = New Telerik.WinControls.UI.RadLabel()
        Me.Label11 = New Telerik.WinControls.UI.RadLabel()
        Me.Label7 = New Telerik.WinControls.UI.RadLabel()
        Me.PassfedersicherheitCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.ThermischeSicherheitCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.RegelkennzahlLambdaCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.PassfedersicherheitTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.ThermischeSicherheitTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.MaxRegelkennzahlTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.WellensicherheitTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.PassfedersicherheitTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.ThermischeSicherheitTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.MaxRegelkennzahlTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.MaxAuslastungRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ZutreffendeGetriebeTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.StandardButton = New Telerik.WinControls.UI.RadButton()
        Me.AnzahlGetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ÜbersetzungGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ÜbersetzungGroupBox.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.WellensicherheitTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WellensicherheitCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LebensdauerTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungLebensdauerTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungLebensdauerCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxAntriebsdrehzahlTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxAntriebsdrehzahlTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxAntriebsdrehzahlCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxAbtriebsdrehmomentTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxAbtriebsdrehmomentTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxAbtriebsdrehmomentCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZyklusabtriebsdrehmomentTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungZyklusabtriebsdrehmomentTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungZyklusabtriebsdrehmomentCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassfedersicherheitCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThermischeSicherheitCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RegelkennzahlLambdaCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassfedersicherheitTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThermischeSicherheitTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxRegelkennzahlTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WellensicherheitTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassfedersicherheitTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThermischeSicherheitTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxRegelkennzahlTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxAuslastungRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandardButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ÜbersetzungGroupBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(727, 432)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ÜbersetzungGroupBox
        '
        Me.ÜbersetzungGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.ÜbersetzungGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.TableLayoutPanel3)
        Me.ÜbersetzungGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.ÜbersetzungGroupBox.HeaderText = ""
        Me.ÜbersetzungGroupBox.Location = New System.Drawing.Point(13, 13)
        Me.ÜbersetzungGroupBox.Name = "ÜbersetzungGroupBox"
        Me.ÜbersetzungGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.ÜbersetzungGroupBox.Size = New System.Drawing.Size(701, 352)
        Me.ÜbersetzungGroupBox.TabIndex = 80
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.WellensicherheitTextBox, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.WellensicherheitCheckBox, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.LebensdauerTrackBar, 4, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.AuslastungLebensdauerTextBox, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.AuslastungLebensdauerCheckBox, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.MaxAntriebsdrehzahlTrackBar, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.AuslastungMaxAntriebsdrehzahlTextBox, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.AuslastungMaxAntriebsdrehzahlCheckBox, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.MaxAbtriebsdrehmomentTrackBar, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.AuslastungMaxAbtriebsdrehmomentTextBox, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.AuslastungMaxAbtriebsdrehmomentCheckBox, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ZyklusabtriebsdrehmomentTrackBar, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.AuslastungZyklusabtriebsdrehmomentTextBox, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.AuslastungZyklusabtriebsdrehmomentCheckBox, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.PassfedersicherheitCheckBox, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.ThermischeSicherheitCheckBox, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.RegelkennzahlLambdaCheckBox, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.PassfedersicherheitTextBox, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.ThermischeSicherheitTextBox, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.MaxRegelkennzahlTextBox, 2, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.WellensicherheitTrackBar, 4, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.PassfedersicherheitTrackBar, 4, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.ThermischeSicherheitTrackBar, 4, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.MaxRegelkennzahlTrackBar, 4, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.MaxAuslastungRadLabel, 4, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 9
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(697, 348)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'WellensicherheitTextBox
        '
        Me.WellensicherheitTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WellensicherheitTextBox.Location = New System.Drawing.Point(357, 194)
        Me.WellensicherheitTextBox.Name = "WellensicherheitTextBox"
        Me.WellensicherheitTextBox.Size = New System.Drawing.Size(40, 20)
        Me.WellensicherheitTextBox.TabIndex = 135
        Me.WellensicherheitTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(315, 195)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 17)
        Me.Label13.TabIndex = 126
        Me.Label13.Text = "Min."
        '
        'WellensicherheitCheckBox
        '
        Me.WellensicherheitCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WellensicherheitCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WellensicherheitCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WellensicherheitCheckBox.Location = New System.Drawing.Point(3, 192)
        Me.WellensicherheitCheckBox.Name = "WellensicherheitCheckBox"
        Me.WellensicherheitCheckBox.Size = New System.Drawing.Size(134, 24)
        Me.WellensicherheitCheckBox.TabIndex = 125
        Me.WellensicherheitCheckBox.Text = "Wellensicherheit"
        Me.WellensicherheitCheckBox.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'LebensdauerTrackBar
        '
        Me.LebensdauerTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LebensdauerTrackBar.Location = New System.Drawing.Point(428, 156)
        Me.LebensdauerTrackBar.Maximum = 150.0!
        Me.LebensdauerTrackBar.Minimum = 19.0!
        Me.LebensdauerTrackBar.Name = "LebensdauerTrackBar"
        Me.LebensdauerTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.LebensdauerTrackBar.Size = New System.Drawing.Size(266, 16)
        Me.LebensdauerTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.LebensdauerTrackBar.TabIndex = 124
        Me.LebensdauerTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.LebensdauerTrackBar.Value = 100.0!
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(403, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 17)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "%"
        '
        'AuslastungLebensdauerTextBox
        '
        Me.AuslastungLebensdauerTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AuslastungLebensdauerTextBox.Location = New System.Drawing.Point(357, 154)
        Me.AuslastungLebensdauerTextBox.Name = "AuslastungLebensdauerTextBox"
        Me.AuslastungLebensdauerTextBox.Size = New System.Drawing.Size(40, 20)
        Me.AuslastungLebensdauerTextBox.TabIndex = 122
        Me.AuslastungLebensdauerTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(313, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 17)
        Me.Label5.TabIndex = 121
        Me.Label5.Text = "Max."
        '
        'AuslastungLebensdauerCheckBox
        '
        Me.AuslastungLebensdauerCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AuslastungLebensdauerCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AuslastungLebensdauerCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuslastungLebensdauerCheckBox.Location = New System.Drawing.Point(3, 152)
        Me.AuslastungLebensdauerCheckBox.Name = "AuslastungLebensdauerCheckBox"
        Me.AuslastungLebensdauerCheckBox.Size = New System.Drawing.Size(108, 24)
        Me.AuslastungLebensdauerCheckBox.TabIndex = 120
        Me.AuslastungLebensdauerCheckBox.Text = "Lebensdauer"
        Me.AuslastungLebensdauerCheckBox.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'MaxAntriebsdrehzahlTrackBar
        '
        Me.MaxAntriebsdrehzahlTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MaxAntriebsdrehzahlTrackBar.Location = New System.Drawing.Point(428, 116)
        Me.MaxAntriebsdrehzahlTrackBar.Maximum = 150.0!
        Me.MaxAntriebsdrehzahlTrackBar.Minimum = 19.0!
        Me.MaxAntriebsdrehzahlTrackBar.Name = "MaxAntriebsdrehzahlTrackBar"
        Me.MaxAntriebsdrehzahlTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.MaxAntriebsdrehzahlTrackBar.Size = New System.Drawing.Size(266, 16)
        Me.MaxAntriebsdrehzahlTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.MaxAntriebsdrehzahlTrackBar.TabIndex = 119
        Me.MaxAntriebsdrehzahlTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.MaxAntriebsdrehzahlTrackBar.Value = 100.0!
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(403, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 17)
        Me.Label8.TabIndex = 118
        Me.Label8.Text = "%"
        '
        'AuslastungMaxAntriebsdrehzahlTextBox
        '
        Me.AuslastungMaxAntriebsdrehzahlTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AuslastungMaxAntriebsdrehzahlTextBox.Location = New System.Drawing.Point(357, 114)
        Me.AuslastungMaxAntriebsdrehzahlTextBox.Name = "AuslastungMaxAntriebsdrehzahlTextBox"
        Me.AuslastungMaxAntriebsdrehzahlTextBox.Size = New System.Drawing.Size(40, 20)
        Me.AuslastungMaxAntriebsdrehzahlTextBox.TabIndex = 117
        Me.AuslastungMaxAntriebsdrehzahlTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(313, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 17)
        Me.Label9.TabIndex = 116
        Me.Label9.Text = "Max."
        '
        'AuslastungMaxAntriebsdrehzahlCheckBox
        '
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.Location = New System.Drawing.Point(3, 112)
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.Name = "AuslastungMaxAntriebsdrehzahlCheckBox"
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.Size = New System.Drawing.Size(173, 24)
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.TabIndex = 115
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.Text = "Max. Antriebsdrehzahl"
        Me.AuslastungMaxAntriebsdrehzahlCheckBox.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'MaxAbtriebsdrehmomentTrackBar
        '
        Me.MaxAbtriebsdrehmomentTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MaxAbtriebsdrehmomentTrackBar.Location = New System.Drawing.Point(428, 76)
        Me.MaxAbtriebsdrehmomentTrackBar.Maximum = 150.0!
        Me.MaxAbtriebsdrehmomentTrackBar.Minimum = 19.0!
        Me.MaxAbtriebsdrehmomentTrackBar.Name = "MaxAbtriebsdrehmomentTrackBar"
        Me.MaxAbtriebsdrehmomentTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.MaxAbtriebsdrehmomentTrackBar.Size = New System.Drawing.Size(266, 16)
        Me.MaxAbtriebsdrehmomentTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.MaxAbtriebsdrehmomentTrackBar.TabIndex = 114
        Me.MaxAbtriebsdrehmomentTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.MaxAbtriebsdrehmomentTrackBar.Value = 100.0!
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(403, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 17)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "%"
        '
        'AuslastungMaxAbtriebsdrehmomentTextBox
        '
        Me.AuslastungMaxAbtriebsdrehmomentTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AuslastungMaxAbtriebsdrehmomentTextBox.Location = New System.Drawing.Point(357, 74)
        Me.AuslastungMaxAbtriebsdrehmomentTextBox.Name = "AuslastungMaxAbtriebsdrehmomentTextBox"
        Me.AuslastungMaxAbtriebsdrehmomentTextBox.Size = New System.Drawing.Size(40, 20)
        Me.AuslastungMaxAbtriebsdrehmomentTextBox.TabIndex = 112
        Me.AuslastungMaxAbtriebsdrehmomentTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(313, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 17)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Max."
        '
        'AuslastungMaxAbtriebsdrehmomentCheckBox
        '
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.Location = New System.Drawing.Point(3, 72)
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.Name = "AuslastungMaxAbtriebsdrehmomentCheckBox"
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.Size = New System.Drawing.Size(204, 24)
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.TabIndex = 110
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.Text = "Max. Abtriebsdrehmoment"
        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'ZyklusabtriebsdrehmomentTrackBar
        '
        Me.ZyklusabtriebsdrehmomentTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ZyklusabtriebsdrehmomentTrackBar.Location = New System.Drawing.Point(428, 36)
        Me.ZyklusabtriebsdrehmomentTrackBar.Maximum = 150.0!
        Me.ZyklusabtriebsdrehmomentTrackBar.Minimum = 19.0!
        Me.ZyklusabtriebsdrehmomentTrackBar.Name = "ZyklusabtriebsdrehmomentTrackBar"
        Me.ZyklusabtriebsdrehmomentTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.ZyklusabtriebsdrehmomentTrackBar.Size = New System.Drawing.Size(266, 16)
        Me.ZyklusabtriebsdrehmomentTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.ZyklusabtriebsdrehmomentTrackBar.TabIndex = 109
        Me.ZyklusabtriebsdrehmomentTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.ZyklusabtriebsdrehmomentTrackBar.Value = 100.0!
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(403, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 17)
        Me.Label2.TabIndex = 88
        Me.Label2.Text = "%"
        '
        'AuslastungZyklusabtriebsdrehmomentTextBox
        '
        Me.AuslastungZyklusabtriebsdrehmomentTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AuslastungZyklusabtriebsdrehmomentTextBox.Location = New System.Drawing.Point(357, 34)
        Me.AuslastungZyklusabtriebsdrehmomentTextBox.Name = "AuslastungZyklusabtriebsdrehmomentTextBox"
        Me.AuslastungZyklusabtriebsdrehmomentTextBox.Size = New System.Drawing.Size(40, 20)
        Me.AuslastungZyklusabtriebsdrehmomentTextBox.TabIndex = 87
        Me.AuslastungZyklusabtriebsdrehmomentTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(313, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 17)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Max."
        '
        'AuslastungZyklusabtriebsdrehmomentCheckBox
        '
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.Location = New System.Drawing.Point(3, 32)
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.Name = "AuslastungZyklusabtriebsdrehmomentCheckBox"
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.Size = New System.Drawing.Size(209, 24)
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.TabIndex = 76
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.Text = "Zyklusabtriebsdrehmoment"
        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(313, 317)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 17)
        Me.Label15.TabIndex = 129
        Me.Label15.Text = "Max."
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(315, 235)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 17)
        Me.Label11.TabIndex = 130
        Me.Label11.Text = "Min."
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(315, 275)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 17)
        Me.Label7.TabIndex = 131
        Me.Label7.Text = "Min."
        '
        'PassfedersicherheitCheckBox
        '
        Me.PassfedersicherheitCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PassfedersicherheitCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PassfedersicherheitCheckBox.Location = New System.Drawing.Point(3, 232)
        Me.PassfedersicherheitCheckBox.Name = "PassfedersicherheitCheckBox"
        Me.PassfedersicherheitCheckBox.Size = New System.Drawing.Size(152, 24)
        Me.PassfedersicherheitCheckBox.TabIndex = 132
        Me.PassfedersicherheitCheckBox.Text = "Passfedersicherheit"
        '
        'ThermischeSicherheitCheckBox
        '
        Me.ThermischeSicherheitCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ThermischeSicherheitCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThermischeSicherheitCheckBox.Location = New System.Drawing.Point(3, 272)
        Me.ThermischeSicherheitCheckBox.Name = "ThermischeSicherheitCheckBox"
        Me.ThermischeSicherheitCheckBox.Size = New System.Drawing.Size(171, 24)
        Me.ThermischeSicherheitCheckBox.TabIndex = 133
        Me.ThermischeSicherheitCheckBox.Text = "Thermische Sicherheit"
        '
        'RegelkennzahlLambdaCheckBox
        '
        Me.RegelkennzahlLambdaCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RegelkennzahlLambdaCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegelkennzahlLambdaCheckBox.Location = New System.Drawing.Point(3, 314)
        Me.RegelkennzahlLambdaCheckBox.Name = "RegelkennzahlLambdaCheckBox"
        Me.RegelkennzahlLambdaCheckBox.Size = New System.Drawing.Size(179, 24)
        Me.RegelkennzahlLambdaCheckBox.TabIndex = 134
        Me.RegelkennzahlLambdaCheckBox.Text = "Regelkennzahl Lambda"
        '
        'PassfedersicherheitTextBox
        '
        Me.PassfedersicherheitTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PassfedersicherheitTextBox.Location = New System.Drawing.Point(357, 234)
        Me.PassfedersicherheitTextBox.Name = "PassfedersicherheitTextBox"
        Me.PassfedersicherheitTextBox.Size = New System.Drawing.Size(40, 20)
        Me.PassfedersicherheitTextBox.TabIndex = 136
        Me.PassfedersicherheitTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThermischeSicherheitTextBox
        '
        Me.ThermischeSicherheitTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ThermischeSicherheitTextBox.Location = New System.Drawing.Point(357, 274)
        Me.ThermischeSicherheitTextBox.Name = "ThermischeSicherheitTextBox"
        Me.ThermischeSicherheitTextBox.Size = New System.Drawing.Size(40, 20)
        Me.ThermischeSicherheitTextBox.TabIndex = 137
        Me.ThermischeSicherheitTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MaxRegelkennzahlTextBox
        '
        Me.MaxRegelkennzahlTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MaxRegelkennzahlTextBox.Location = New System.Drawing.Point(357, 316)
        Me.MaxRegelkennzahlTextBox.Name = "MaxRegelkennzahlTextBox"
        Me.MaxRegelkennzahlTextBox.Size = New System.Drawing.Size(40, 20)
        Me.MaxRegelkennzahlTextBox.TabIndex = 138
        Me.MaxRegelkennzahlTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'WellensicherheitTrackBar
        '
        Me.WellensicherheitTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.WellensicherheitTrackBar.Location = New System.Drawing.Point(428, 196)
        Me.WellensicherheitTrackBar.Maximum = 10.0!
        Me.WellensicherheitTrackBar.Minimum = 1.0!
        Me.WellensicherheitTrackBar.Name = "WellensicherheitTrackBar"
        Me.WellensicherheitTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.WellensicherheitTrackBar.Size = New System.Drawing.Size(266, 16)
        Me.WellensicherheitTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.WellensicherheitTrackBar.TabIndex = 139
        Me.WellensicherheitTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.WellensicherheitTrackBar.Value = 10.0!
        '
        'PassfedersicherheitTrackBar
        '
        Me.PassfedersicherheitTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PassfedersicherheitTrackBar.Location = New System.Drawing.Point(428, 236)
        Me.PassfedersicherheitTrackBar.Maximum = 10.0!
        Me.PassfedersicherheitTrackBar.Minimum = 1.0!
        Me.PassfedersicherheitTrackBar.Name = "PassfedersicherheitTrackBar"
        Me.PassfedersicherheitTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.PassfedersicherheitTrackBar.Size = New System.Drawing.Size(266, 16)
        Me.PassfedersicherheitTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.PassfedersicherheitTrackBar.TabIndex = 140
        Me.PassfedersicherheitTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.PassfedersicherheitTrackBar.Value = 10.0!
        '
        'ThermischeSicherheitTrackBar
        '
        Me.ThermischeSicherheitTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ThermischeSicherheitTrackBar.Location = New System.Drawing.Point(428, 276)
        Me.ThermischeSicherheitTrackBar.Maximum = 3.0!
        Me.ThermischeSicherheitTrackBar.Minimum = 0.5!
        Me.ThermischeSicherheitTrackBar.Name = "ThermischeSicherheitTrackBar"
        Me.ThermischeSicherheitTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.ThermischeSicherheitTrackBar.Size = New System.Drawing.Size(266, 16)
        Me.ThermischeSicherheitTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.ThermischeSicherheitTrackBar.TabIndex = 141
        Me.ThermischeSicherheitTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.ThermischeSicherheitTrackBar.Value = 0.85!
        '
        'MaxRegelkennzahlTrackBar
        '
        Me.MaxRegelkennzahlTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MaxRegelkennzahlTrackBar.Location = New System.Drawing.Point(428, 318)
        Me.MaxRegelkennzahlTrackBar.Maximum = 200.0!
        Me.MaxRegelkennzahlTrackBar.Minimum = 12.0!
        Me.MaxRegelkennzahlTrackBar.Name = "MaxRegelkennzahlTrackBar"
        Me.MaxRegelkennzahlTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.MaxRegelkennzahlTrackBar.Size = New System.Drawing.Size(266, 16)
        Me.MaxRegelkennzahlTrackBar.SmallChange = 10
        Me.MaxRegelkennzahlTrackBar.SmallTickFrequency = 10
        Me.MaxRegelkennzahlTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.MaxRegelkennzahlTrackBar.TabIndex = 142
        Me.MaxRegelkennzahlTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.MaxRegelkennzahlTrackBar.Value = 200.0!
        '
        'MaxAuslastungRadLabel
        '
        Me.MaxAuslastungRadLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaxAuslastungRadLabel.AutoSize = False
        Me.MaxAuslastungRadLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.MaxAuslastungRadLabel.Location = New System.Drawing.Point(428, 3)
        Me.MaxAuslastungRadLabel.Name = "MaxAuslastungRadLabel"
        Me.MaxAuslastungRadLabel.Size = New System.Drawing.Size(266, 18)
        Me.MaxAuslastungRadLabel.TabIndex = 143
        Me.MaxAuslastungRadLabel.Text = "Maximale Auslastung"
        Me.MaxAuslastungRadLabel.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.TableLayoutPanel2.Controls.Add(Me.ZutreffendeGetriebeTitelLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AbbrechenButton, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ÜbernehmenButton, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.StandardButton, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AnzahlGetriebeLabel, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 368)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(707, 64)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ZutreffendeGetriebeTitelLabel
        '
        Me.ZutreffendeGetriebeTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ZutreffendeGetriebeTitelLabel.AutoSize = True
        Me.ZutreffendeGetriebeTitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZutreffendeGetriebeTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ZutreffendeGetriebeTitelLabel.Location = New System.Drawing.Point(3, 21)
        Me.ZutreffendeGetriebeTitelLabel.Name = "ZutreffendeGetriebeTitelLabel"
        Me.ZutreffendeGetriebeTitelLabel.Size = New System.Drawing.Size(174, 21)
        Me.ZutreffendeGetriebeTitelLabel.TabIndex = 83
        Me.ZutreffendeGetriebeTitelLabel.Text = "Zutreffende Getriebe:"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(575, 15)
        Me.AbbrechenButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
        Me.AbbrechenButton.TabIndex = 14
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(433, 15)
        Me.ÜbernehmenButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(129, 33)
        Me.ÜbernehmenButton.TabIndex = 15
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'StandardButton
        '
        Me.StandardButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.StandardButton.Location = New System.Drawing.Point(291, 15)
        Me.StandardButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.StandardButton.Name = "StandardButton"
        Me.StandardButton.Size = New System.Drawing.Size(129, 33)
        Me.StandardButton.TabIndex = 81
        Me.StandardButton.Text = "Standard"
        '
        'AnzahlGetriebeLabel
        '
        Me.AnzahlGetriebeLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AnzahlGetriebeLabel.AutoSize = True
        Me.AnzahlGetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.AnzahlGetriebeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AnzahlGetriebeLabel.Location = New System.Drawing.Point(183, 21)
        Me.AnzahlGetriebeLabel.Name = "AnzahlGetriebeLabel"
        Me.AnzahlGetriebeLabel.Size = New System.Drawing.Size(19, 21)
        Me.AnzahlGetriebeLabel.TabIndex = 82
        Me.AnzahlGetriebeLabel.Text = "0"
        '
        'Auslastungsfilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(727, 432)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Auslastungsfilter"
        Me.Text = "Auslastungsfilter"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ÜbersetzungGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ÜbersetzungGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.WellensicherheitTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WellensicherheitCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LebensdauerTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungLebensdauerTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungLebensdauerCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxAntriebsdrehzahlTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxAntriebsdrehzahlTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxAntriebsdrehzahlCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxAbtriebsdrehmomentTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxAbtriebsdrehmomentTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxAbtriebsdrehmomentCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZyklusabtriebsdrehmomentTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungZyklusabtriebsdrehmomentTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungZyklusabtriebsdrehmomentCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassfedersicherheitCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThermischeSicherheitCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RegelkennzahlLambdaCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassfedersicherheitTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThermischeSicherheitTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxRegelkennzahlTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WellensicherheitTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassfedersicherheitTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThermischeSicherheitTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxRegelkennzahlTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxAuslastungRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandardButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents StandardButton As Telerik.WinControls.UI.RadButton

    Friend WithEvents AnzahlGetriebeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZutreffendeGetriebeTitelLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents ÜbersetzungGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AuslastungZyklusabtriebsdrehmomentCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungZyklusabtriebsdrehmomentTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZyklusabtriebsdrehmomentTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents AuslastungMaxAbtriebsdrehmomentCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Label6 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungMaxAbtriebsdrehmomentTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaxAbtriebsdrehmomentTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents AuslastungMaxAntriebsdrehzahlCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Label9 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungMaxAntriebsdrehzahlTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label8 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaxAntriebsdrehzahlTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents AuslastungLebensdauerCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Label5 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungLebensdauerTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LebensdauerTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents WellensicherheitCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Label13 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label15 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label11 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label7 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PassfedersicherheitCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents ThermischeSicherheitCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RegelkennzahlLambdaCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents WellensicherheitTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents PassfedersicherheitTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents ThermischeSicherheitTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents MaxRegelkennzahlTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents WellensicherheitTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents PassfedersicherheitTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents ThermischeSicherheitTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents MaxRegelkennzahlTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents MaxAuslastungRadLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
