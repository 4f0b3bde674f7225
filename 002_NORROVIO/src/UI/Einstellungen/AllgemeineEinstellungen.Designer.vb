Imports System.Windows.Forms
Imports NORROVIO.UI.Controls
Imports TeleError = Telerik.WinControls.UI


Namespace UI.Einstellungen
	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
	Partial Class AllgemeineEinstellungen
		Inherits NORROVIO.UI.Common.NorrovioForm

		<System.Diagnostics.DebuggerNonUserCode()>
		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			Try
				If disposing AndAlso components IsNot Nothing Then
					components.Dispose()
				End If
			Finally
				MyBase.Dispose(disposing)
			End Try
		End Sub

		Private components As System.ComponentModel.IContainer

		<System.Diagnostics.DebuggerStepThrough()>
		Private Sub InitializeComponent()
			Dim GridViewCheckBoxColumn1 As TeleError.GridViewCheckBoxColumn = New TeleError.GridViewCheckBoxColumn()
			Dim GridViewTextBoxColumn1 As TeleError.GridViewTextBoxColumn = New TeleError.GridViewTextBoxColumn()
			Dim TableViewDefinition1 As TeleError.TableViewDefinition = New TeleError.TableViewDefinition()
			Dim GridViewCheckBoxColumn2 As TeleError.GridViewCheckBoxColumn = New TeleError.GridViewCheckBoxColumn()
			Dim GridViewTextBoxColumn2 As TeleError.GridViewTextBoxColumn = New TeleError.GridViewTextBoxColumn()
			Dim TableViewDefinition2 As TeleError.TableViewDefinition = New TeleError.TableViewDefinition()
			Dim GridViewCheckBoxColumn3 As TeleError.GridViewCheckBoxColumn = New TeleError.GridViewCheckBoxColumn()
			Dim GridViewTextBoxColumn3 As TeleError.GridViewTextBoxColumn = New TeleError.GridViewTextBoxColumn()
			Dim TableViewDefinition3 As TeleError.TableViewDefinition = New TeleError.TableViewDefinition()
			Me.TableLayoutPanel1 = New TeleError.DoubleBufferedTableLayoutPanel()
			Me.TabPageView = New TeleError.RadPageView()
			Me.AllgemeinPageViewPage = New TeleError.RadPageViewPage()
			Me.RadGroupBox8 = New TeleError.RadGroupBox()
			Me.GrenzwertDerSprungbeschleunigungLabel = New TeleError.RadLabel()
			Me.GrenzwertSprungbeschleunigung_TechnischerWert = New TechnischerWert()
			Me.SchrittmotorLabel = New TeleError.RadLabel()
			Me.RadGroupBox6 = New TeleError.RadGroupBox()
			Me.TausendertrennzeichenRadLabel = New TeleError.RadLabel()
			Me.DezimaltrennzeichenRadLabel = New TeleError.RadLabel()
			Me.TausendertrennzeichenRadTextBox = New TeleError.RadTextBox()
			Me.DezimaltrennzeichenTextBox = New TeleError.RadTextBox()
			Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox = New TeleError.RadCheckBox()
			Me.ErgebnisseEingabefelderMarkierenRadCheckBox = New TeleError.RadCheckBox()
			Me.FensteranordnungWiederherstellenRadCheckBox = New TeleError.RadCheckBox()
			Me.RadGroupBox2 = New TeleError.RadGroupBox()
			Me.DateiendungVerknüpfenLabel = New TeleError.RadLabel()
			Me.DateiendungVerknüpfenCheckBox = New TeleError.RadCheckBox()
			Me.GetriebetypGroupBox = New TeleError.RadGroupBox()
			Me.MessuhrenLabel = New TeleError.RadLabel()
			Me.MessuhrenAusblendenRadioButton = New TeleError.RadRadioButton()
			Me.MessuhrenEinblendenRadioButton = New TeleError.RadRadioButton()
			Me.RadGroupBox1 = New TeleError.RadGroupBox()
			Me.MassenträgheitSchnellanzeigeLabel = New TeleError.RadLabel()
			Me.LambdaGelbTextBox = New TeleError.RadSpinEditor()
			Me.LambdaGrünTextBox = New TeleError.RadSpinEditor()
			Me.LambdaRotLabel = New TeleError.RadLabel()
			Me.LambdaBisGelbLabel = New TeleError.RadLabel()
			Me.LambdaBisGrünLabel = New TeleError.RadLabel()
			Me.RotLabel = New TeleError.RadLabel()
			Me.GelbLabel = New TeleError.RadLabel()
			Me.GrünLabel = New TeleError.RadLabel()
			Me.RadLabel8 = New TeleError.RadLabel()
			Me.RadLabel7 = New TeleError.RadLabel()
			Me.RadLabel6 = New TeleError.RadLabel()
			Me.MotorPageViewPage = New TeleError.RadPageViewPage()
			Me.RadGroupBox3 = New TeleError.RadGroupBox()
			Me.TableLayoutPanel3 = New TeleError.DoubleBufferedTableLayoutPanel()
			Me.MotorspaltenRadGridView = New TeleError.RadGridView()
			Me.TableLayoutPanel4 = New TeleError.DoubleBufferedTableLayoutPanel()
			Me.SpaltenAnzeigenMotor = New TeleError.RadLabel()
			Me.MotorenspaltenStandardButton = New TeleError.RadButton()
			Me.MotorenspaltenAlleButton = New TeleError.RadButton()
			Me.MotorenspaltenKeineButton = New TeleError.RadButton()
			Me.GetriebePageViewPage = New TeleError.RadPageViewPage()
			Me.RadGroupBox4 = New TeleError.RadGroupBox()
			Me.TableLayoutPanel5 = New TeleError.DoubleBufferedTableLayoutPanel()
			Me.TableLayoutPanel6 = New TeleError.DoubleBufferedTableLayoutPanel()
			Me.SpaltenAnzeigenGetriebe = New TeleError.RadLabel()
			Me.GetriebespaltenAlleButton = New TeleError.RadButton()
			Me.GetriebespaltenKeineButton = New TeleError.RadButton()
			Me.GetriebespaltenStandardButton = New TeleError.RadButton()
			Me.GetriebespaltenRadGridView = New TeleError.RadGridView()
			Me.RitzelRadPageViewPage = New TeleError.RadPageViewPage()
			Me.RadGroupBox7 = New TeleError.RadGroupBox()
			Me.TableLayoutPanel7 = New TeleError.DoubleBufferedTableLayoutPanel()
			Me.RitzelspaltenRadGridView = New TeleError.RadGridView()
			Me.TableLayoutPanel8 = New TeleError.DoubleBufferedTableLayoutPanel()
			Me.SpaltenAnzeigenRitzelLabel = New TeleError.RadLabel()
			Me.RitzelspaltenAlleRadButton = New TeleError.RadButton()
			Me.RitzelspaltenKeineRadButton = New TeleError.RadButton()
			Me.RitzelspaltenStandardRadButton = New TeleError.RadButton()
			Me.ProxyPageViewPage = New TeleError.RadPageViewPage()
			Me.RadGroupBox5 = New TeleError.RadGroupBox()
			Me.ProxyEinstellungen = New NORROVIO.UI.Controls.ProxyEinstellungen()
			Me.TableLayoutPanel2 = New TeleError.DoubleBufferedTableLayoutPanel()
			Me.AbbrechenButton = New TeleError.RadButton()
			Me.ÜbernehmenButton = New TeleError.RadButton()
			Me.TableLayoutPanel1.SuspendLayout()
			CType(Me.TabPageView, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.TabPageView.SuspendLayout()
			Me.AllgemeinPageViewPage.SuspendLayout()
			CType(Me.RadGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RadGroupBox8.SuspendLayout()
			CType(Me.GrenzwertDerSprungbeschleunigungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.SchrittmotorLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RadGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RadGroupBox6.SuspendLayout()
			CType(Me.TausendertrennzeichenRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.DezimaltrennzeichenRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.TausendertrennzeichenRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.DezimaltrennzeichenTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.ErgebnisseEingabefelderMarkierenRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.FensteranordnungWiederherstellenRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RadGroupBox2.SuspendLayout()
			CType(Me.DateiendungVerknüpfenLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.DateiendungVerknüpfenCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.GetriebetypGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.GetriebetypGroupBox.SuspendLayout()
			CType(Me.MessuhrenLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.MessuhrenAusblendenRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.MessuhrenEinblendenRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RadGroupBox1.SuspendLayout()
			CType(Me.MassenträgheitSchnellanzeigeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.LambdaGelbTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.LambdaGrünTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.LambdaRotLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.LambdaBisGelbLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.LambdaBisGrünLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RotLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.GelbLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.GrünLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RadLabel8, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RadLabel7, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RadLabel6, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.MotorPageViewPage.SuspendLayout()
			CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RadGroupBox3.SuspendLayout()
			Me.TableLayoutPanel3.SuspendLayout()
			CType(Me.MotorspaltenRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.MotorspaltenRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.TableLayoutPanel4.SuspendLayout()
			CType(Me.SpaltenAnzeigenMotor, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.MotorenspaltenStandardButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.MotorenspaltenAlleButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.MotorenspaltenKeineButton, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.GetriebePageViewPage.SuspendLayout()
			CType(Me.RadGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RadGroupBox4.SuspendLayout()
			Me.TableLayoutPanel5.SuspendLayout()
			Me.TableLayoutPanel6.SuspendLayout()
			CType(Me.SpaltenAnzeigenGetriebe, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.GetriebespaltenAlleButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.GetriebespaltenKeineButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.GetriebespaltenStandardButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.GetriebespaltenRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.GetriebespaltenRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RitzelRadPageViewPage.SuspendLayout()
			CType(Me.RadGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RadGroupBox7.SuspendLayout()
			Me.TableLayoutPanel7.SuspendLayout()
			CType(Me.RitzelspaltenRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RitzelspaltenRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.TableLayoutPanel8.SuspendLayout()
			CType(Me.SpaltenAnzeigenRitzelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RitzelspaltenAlleRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RitzelspaltenKeineRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.RitzelspaltenStandardRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.ProxyPageViewPage.SuspendLayout()
			CType(Me.RadGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.RadGroupBox5.SuspendLayout()
			Me.TableLayoutPanel2.SuspendLayout()
			CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.SuspendLayout()
			'
			'TableLayoutPanel1
			'
			Me.TableLayoutPanel1.ColumnCount = 1
			Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel1.Controls.Add(Me.TabPageView, 0, 0)
			Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
			Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
			Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
			Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
			Me.TableLayoutPanel1.RowCount = 2
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
			Me.TableLayoutPanel1.Size = New System.Drawing.Size(710, 494)
			Me.TableLayoutPanel1.TabIndex = 0
			'
			'TabPageView
			'
			Me.TabPageView.Controls.Add(Me.AllgemeinPageViewPage)
			Me.TabPageView.Controls.Add(Me.MotorPageViewPage)
			Me.TabPageView.Controls.Add(Me.GetriebePageViewPage)
			Me.TabPageView.Controls.Add(Me.RitzelRadPageViewPage)
			Me.TabPageView.Controls.Add(Me.ProxyPageViewPage)
			Me.TabPageView.Dock = System.Windows.Forms.DockStyle.Fill
			Me.TabPageView.Location = New System.Drawing.Point(3, 3)
			Me.TabPageView.Name = "TabPageView"
			Me.TabPageView.SelectedPage = Me.RitzelRadPageViewPage
			Me.TabPageView.Size = New System.Drawing.Size(704, 438)
			Me.TabPageView.TabIndex = 1
			CType(Me.TabPageView.GetChildAt(0), TeleError.RadPageViewStripElement).ShowItemPinButton = False
			CType(Me.TabPageView.GetChildAt(0), TeleError.RadPageViewStripElement).StripButtons = CType(-1, TeleError.StripViewButtons)
			CType(Me.TabPageView.GetChildAt(0), TeleError.RadPageViewStripElement).ShowItemCloseButton = False
			'
			'AllgemeinPageViewPage
			'
			Me.AllgemeinPageViewPage.Controls.Add(Me.RadGroupBox8)
			Me.AllgemeinPageViewPage.Controls.Add(Me.RadGroupBox6)
			Me.AllgemeinPageViewPage.Controls.Add(Me.RadGroupBox2)
			Me.AllgemeinPageViewPage.Controls.Add(Me.GetriebetypGroupBox)
			Me.AllgemeinPageViewPage.Controls.Add(Me.RadGroupBox1)
			Me.AllgemeinPageViewPage.ItemSize = New System.Drawing.SizeF(66.0!, 28.0!)
			Me.AllgemeinPageViewPage.Location = New System.Drawing.Point(10, 37)
			Me.AllgemeinPageViewPage.Name = "AllgemeinPageViewPage"
			Me.AllgemeinPageViewPage.Size = New System.Drawing.Size(683, 390)
			Me.AllgemeinPageViewPage.Text = "Allgemein"
			'
			'RadGroupBox8
			'
			Me.RadGroupBox8.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.RadGroupBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.RadGroupBox8.BackColor = System.Drawing.Color.White
			Me.RadGroupBox8.Controls.Add(Me.GrenzwertDerSprungbeschleunigungLabel)
			Me.RadGroupBox8.Controls.Add(Me.GrenzwertSprungbeschleunigung_TechnischerWert)
			Me.RadGroupBox8.Controls.Add(Me.SchrittmotorLabel)
			Me.RadGroupBox8.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.RadGroupBox8.HeaderText = ""
			Me.RadGroupBox8.Location = New System.Drawing.Point(3, 286)
			Me.RadGroupBox8.Name = "RadGroupBox8"
			Me.RadGroupBox8.Size = New System.Drawing.Size(319, 90)
			Me.RadGroupBox8.TabIndex = 4
			'
			'GrenzwertDerSprungbeschleunigungLabel
			'
			Me.GrenzwertDerSprungbeschleunigungLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.GrenzwertDerSprungbeschleunigungLabel.Location = New System.Drawing.Point(29, 31)
			Me.GrenzwertDerSprungbeschleunigungLabel.Name = "GrenzwertDerSprungbeschleunigungLabel"
			Me.GrenzwertDerSprungbeschleunigungLabel.Size = New System.Drawing.Size(213, 21)
			Me.GrenzwertDerSprungbeschleunigungLabel.TabIndex = 1
			Me.GrenzwertDerSprungbeschleunigungLabel.Text = "Grenzwert Sprungbeschleunigung"
			'
			'GrenzwertSprungbeschleunigung_TechnischerWert
			'
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.AutoSize = True
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.BackColor = System.Drawing.Color.White
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.Bezeichnung = ""
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.BezeichnungAnzeigen = False
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.BorderHighlighted = False
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.BorderHighlightedTooltip = Nothing
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.DefaultEinheitenID = New Short?(CType(1, Short))
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.EinheitenDropDownEnabled = True
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.EinheitenID = New Integer?(0)
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.EnableLayoutWhitespace = False
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.LabelWidth = 149
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.Location = New System.Drawing.Point(21, 53)
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.MassID = CType(21, NORROVIO.DriveControl.Einheiten.Maß)
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.Maximum = New Double?(572957.795131R)
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.Minimum = New Double?(57.29578R)
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.Name = "GrenzwertSprungbeschleunigung_TechnischerWert"
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.Size = New System.Drawing.Size(140, 20)
			Me.GrenzwertSprungbeschleunigung_TechnischerWert.TabIndex = 2
			'
			'SchrittmotorLabel
			'
			Me.SchrittmotorLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.SchrittmotorLabel.ForeColor = System.Drawing.Color.FromArgb(25, 114, 131)
			Me.SchrittmotorLabel.Location = New System.Drawing.Point(8, 10)
			Me.SchrittmotorLabel.Name = "SchrittmotorLabel"
			Me.SchrittmotorLabel.Size = New System.Drawing.Size(107, 25)
			Me.SchrittmotorLabel.TabIndex = 0
			Me.SchrittmotorLabel.Text = "Schrittmotor"
			'
			'RadGroupBox6
			'
			Me.RadGroupBox6.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.RadGroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.RadGroupBox6.BackColor = System.Drawing.Color.White
			Me.RadGroupBox6.Controls.Add(Me.TausendertrennzeichenRadLabel)
			Me.RadGroupBox6.Controls.Add(Me.DezimaltrennzeichenRadLabel)
			Me.RadGroupBox6.Controls.Add(Me.TausendertrennzeichenRadTextBox)
			Me.RadGroupBox6.Controls.Add(Me.DezimaltrennzeichenTextBox)
			Me.RadGroupBox6.Controls.Add(Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox)
			Me.RadGroupBox6.Controls.Add(Me.ErgebnisseEingabefelderMarkierenRadCheckBox)
			Me.RadGroupBox6.Controls.Add(Me.FensteranordnungWiederherstellenRadCheckBox)
			Me.RadGroupBox6.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.RadGroupBox6.HeaderText = ""
			Me.RadGroupBox6.Location = New System.Drawing.Point(328, 131)
			Me.RadGroupBox6.Name = "RadGroupBox6"
			Me.RadGroupBox6.Size = New System.Drawing.Size(352, 245)
			Me.RadGroupBox6.TabIndex = 3
			'
			'TausendertrennzeichenRadLabel
			'
			Me.TausendertrennzeichenRadLabel.BackColor = System.Drawing.Color.Transparent
			Me.TausendertrennzeichenRadLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.TausendertrennzeichenRadLabel.Location = New System.Drawing.Point(41, 149)
			Me.TausendertrennzeichenRadLabel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
			Me.TausendertrennzeichenRadLabel.Name = "TausendertrennzeichenRadLabel"
			Me.TausendertrennzeichenRadLabel.Size = New System.Drawing.Size(148, 21)
			Me.TausendertrennzeichenRadLabel.TabIndex = 7
			Me.TausendertrennzeichenRadLabel.Text = "Tausendertrennzeichen"
			'
			'DezimaltrennzeichenRadLabel
			'
			Me.DezimaltrennzeichenRadLabel.BackColor = System.Drawing.Color.Transparent
			Me.DezimaltrennzeichenRadLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.DezimaltrennzeichenRadLabel.Location = New System.Drawing.Point(41, 123)
			Me.DezimaltrennzeichenRadLabel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
			Me.DezimaltrennzeichenRadLabel.Name = "DezimaltrennzeichenRadLabel"
			Me.DezimaltrennzeichenRadLabel.Size = New System.Drawing.Size(133, 21)
			Me.DezimaltrennzeichenRadLabel.TabIndex = 5
			Me.DezimaltrennzeichenRadLabel.Text = "Dezimaltrennzeichen"
			'
			'TausendertrennzeichenRadTextBox
			'
			Me.TausendertrennzeichenRadTextBox.Location = New System.Drawing.Point(192, 151)
			Me.TausendertrennzeichenRadTextBox.MaxLength = 1
			Me.TausendertrennzeichenRadTextBox.Name = "TausendertrennzeichenRadTextBox"
			Me.TausendertrennzeichenRadTextBox.Size = New System.Drawing.Size(42, 20)
			Me.TausendertrennzeichenRadTextBox.TabIndex = 8
			'
			'DezimaltrennzeichenTextBox
			'
			Me.DezimaltrennzeichenTextBox.Location = New System.Drawing.Point(192, 125)
			Me.DezimaltrennzeichenTextBox.MaxLength = 1
			Me.DezimaltrennzeichenTextBox.Name = "DezimaltrennzeichenTextBox"
			Me.DezimaltrennzeichenTextBox.Size = New System.Drawing.Size(42, 20)
			Me.DezimaltrennzeichenTextBox.TabIndex = 6
			'
			'TrennzeichenVomBetriebssystemUebernehmenRadCheckBox
			'
			Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Location = New System.Drawing.Point(5, 100)
			Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Name = "TrennzeichenVomBetriebssystemUebernehmenRadCheckBox"
			Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Size = New System.Drawing.Size(307, 21)
			Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.TabIndex = 4
			Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Text = "Trennzeichen vom Betriebssystem übernehmen"
			'
			'ErgebnisseEingabefelderMarkierenRadCheckBox
			'
			Me.ErgebnisseEingabefelderMarkierenRadCheckBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.ErgebnisseEingabefelderMarkierenRadCheckBox.Location = New System.Drawing.Point(5, 73)
			Me.ErgebnisseEingabefelderMarkierenRadCheckBox.Name = "ErgebnisseEingabefelderMarkierenRadCheckBox"
			Me.ErgebnisseEingabefelderMarkierenRadCheckBox.Size = New System.Drawing.Size(240, 21)
			Me.ErgebnisseEingabefelderMarkierenRadCheckBox.TabIndex = 3
			Me.ErgebnisseEingabefelderMarkierenRadCheckBox.Text = "Ergebnisse: Eingabefelder markieren"
			'
			'FensteranordnungWiederherstellenRadCheckBox
			'
			Me.FensteranordnungWiederherstellenRadCheckBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.FensteranordnungWiederherstellenRadCheckBox.Location = New System.Drawing.Point(5, 46)
			Me.FensteranordnungWiederherstellenRadCheckBox.Name = "FensteranordnungWiederherstellenRadCheckBox"
			Me.FensteranordnungWiederherstellenRadCheckBox.Size = New System.Drawing.Size(302, 21)
			Me.FensteranordnungWiederherstellenRadCheckBox.TabIndex = 2
			Me.FensteranordnungWiederherstellenRadCheckBox.Text = "Fensteranordnung beim Start wiederherstellen"
			'
			'RadGroupBox2
			'
			Me.RadGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.RadGroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.RadGroupBox2.BackColor = System.Drawing.Color.White
			Me.RadGroupBox2.Controls.Add(Me.DateiendungVerknüpfenLabel)
			Me.RadGroupBox2.Controls.Add(Me.DateiendungVerknüpfenCheckBox)
			Me.RadGroupBox2.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.RadGroupBox2.HeaderText = ""
			Me.RadGroupBox2.Location = New System.Drawing.Point(206, 15)
			Me.RadGroupBox2.Name = "RadGroupBox2"
			Me.RadGroupBox2.Size = New System.Drawing.Size(474, 110)
			Me.RadGroupBox2.TabIndex = 1
			'
			'DateiendungVerknüpfenLabel
			'
			Me.DateiendungVerknüpfenLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.DateiendungVerknüpfenLabel.ForeColor = System.Drawing.Color.FromArgb(25, 114, 131)
			Me.DateiendungVerknüpfenLabel.Location = New System.Drawing.Point(11, 10)
			Me.DateiendungVerknüpfenLabel.Name = "DateiendungVerknüpfenLabel"
			Me.DateiendungVerknüpfenLabel.Size = New System.Drawing.Size(202, 25)
			Me.DateiendungVerknüpfenLabel.TabIndex = 69
			Me.DateiendungVerknüpfenLabel.Text = "Dateiendung verknüpfen"
			'
			'DateiendungVerknüpfenCheckBox
			'
			Me.DateiendungVerknüpfenCheckBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.DateiendungVerknüpfenCheckBox.Location = New System.Drawing.Point(36, 57)
			Me.DateiendungVerknüpfenCheckBox.Name = "DateiendungVerknüpfenCheckBox"
			Me.DateiendungVerknüpfenCheckBox.Size = New System.Drawing.Size(348, 21)
			Me.DateiendungVerknüpfenCheckBox.TabIndex = 1
			Me.DateiendungVerknüpfenCheckBox.Text = "Dateiendung .rsdx mit dieser NORROVIO-Version verknüpfen"
			'
			'GetriebetypGroupBox
			'
			Me.GetriebetypGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.GetriebetypGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.GetriebetypGroupBox.BackColor = System.Drawing.Color.White
			Me.GetriebetypGroupBox.Controls.Add(Me.MessuhrenLabel)
			Me.GetriebetypGroupBox.Controls.Add(Me.MessuhrenAusblendenRadioButton)
			Me.GetriebetypGroupBox.Controls.Add(Me.MessuhrenEinblendenRadioButton)
			Me.GetriebetypGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.GetriebetypGroupBox.HeaderText = ""
			Me.GetriebetypGroupBox.Location = New System.Drawing.Point(3, 15)
			Me.GetriebetypGroupBox.Name = "GetriebetypGroupBox"
			Me.GetriebetypGroupBox.Size = New System.Drawing.Size(197, 110)
			Me.GetriebetypGroupBox.TabIndex = 0
			'
			'MessuhrenLabel
			'
			Me.MessuhrenLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.MessuhrenLabel.ForeColor = System.Drawing.Color.FromArgb(25, 114, 131)
			Me.MessuhrenLabel.Location = New System.Drawing.Point(8, 10)
			Me.MessuhrenLabel.Name = "MessuhrenLabel"
			Me.MessuhrenLabel.Size = New System.Drawing.Size(92, 25)
			Me.MessuhrenLabel.TabIndex = 68
			Me.MessuhrenLabel.Text = "Messuhren"
			'
			'MessuhrenAusblendenRadioButton
			'
			Me.MessuhrenAusblendenRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.MessuhrenAusblendenRadioButton.Location = New System.Drawing.Point(33, 68)
			Me.MessuhrenAusblendenRadioButton.Name = "MessuhrenAusblendenRadioButton"
			Me.MessuhrenAusblendenRadioButton.Size = New System.Drawing.Size(93, 21)
			Me.MessuhrenAusblendenRadioButton.TabIndex = 2
			Me.MessuhrenAusblendenRadioButton.TabStop = False
			Me.MessuhrenAusblendenRadioButton.Text = "Ausblenden"
			'
			'MessuhrenEinblendenRadioButton
			'
			Me.MessuhrenEinblendenRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
			Me.MessuhrenEinblendenRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.MessuhrenEinblendenRadioButton.Location = New System.Drawing.Point(33, 42)
			Me.MessuhrenEinblendenRadioButton.Name = "MessuhrenEinblendenRadioButton"
			Me.MessuhrenEinblendenRadioButton.Size = New System.Drawing.Size(88, 21)
			Me.MessuhrenEinblendenRadioButton.TabIndex = 1
			Me.MessuhrenEinblendenRadioButton.TabStop = False
			Me.MessuhrenEinblendenRadioButton.Text = "Einblenden"
			'
			'RadGroupBox1
			'
			Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.RadGroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.RadGroupBox1.BackColor = System.Drawing.Color.White
			Me.RadGroupBox1.Controls.Add(Me.MassenträgheitSchnellanzeigeLabel)
			Me.RadGroupBox1.Controls.Add(Me.LambdaGelbTextBox)
			Me.RadGroupBox1.Controls.Add(Me.LambdaGrünTextBox)
			Me.RadGroupBox1.Controls.Add(Me.LambdaRotLabel)
			Me.RadGroupBox1.Controls.Add(Me.LambdaBisGelbLabel)
			Me.RadGroupBox1.Controls.Add(Me.LambdaBisGrünLabel)
			Me.RadGroupBox1.Controls.Add(Me.RotLabel)
			Me.RadGroupBox1.Controls.Add(Me.GelbLabel)
			Me.RadGroupBox1.Controls.Add(Me.GrünLabel)
			Me.RadGroupBox1.Controls.Add(Me.RadLabel8)
			Me.RadGroupBox1.Controls.Add(Me.RadLabel7)
			Me.RadGroupBox1.Controls.Add(Me.RadLabel6)
			Me.RadGroupBox1.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.RadGroupBox1.HeaderText = ""
			Me.RadGroupBox1.Location = New System.Drawing.Point(3, 131)
			Me.RadGroupBox1.Name = "RadGroupBox1"
			Me.RadGroupBox1.Size = New System.Drawing.Size(319, 149)
			Me.RadGroupBox1.TabIndex = 2
			'
			'MassenträgheitSchnellanzeigeLabel
			'
			Me.MassenträgheitSchnellanzeigeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.MassenträgheitSchnellanzeigeLabel.ForeColor = System.Drawing.Color.FromArgb(25, 114, 131)
			Me.MassenträgheitSchnellanzeigeLabel.Location = New System.Drawing.Point(8, 11)
			Me.MassenträgheitSchnellanzeigeLabel.Name = "MassenträgheitSchnellanzeigeLabel"
			Me.MassenträgheitSchnellanzeigeLabel.Size = New System.Drawing.Size(247, 25)
			Me.MassenträgheitSchnellanzeigeLabel.TabIndex = 70
			Me.MassenträgheitSchnellanzeigeLabel.Text = "Massenträgheit Schnellanzeige"
			'
			'LambdaGelbTextBox
			'
			Me.LambdaGelbTextBox.Location = New System.Drawing.Point(157, 80)
			Me.LambdaGelbTextBox.Name = "LambdaGelbTextBox"
			Me.LambdaGelbTextBox.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
			Me.LambdaGelbTextBox.ShowUpDownButtons = False
			Me.LambdaGelbTextBox.Size = New System.Drawing.Size(40, 20)
			Me.LambdaGelbTextBox.TabIndex = 6
			Me.LambdaGelbTextBox.TabStop = False
			Me.LambdaGelbTextBox.TextAlignment = System.Windows.Forms.HorizontalAlignment.Right
			'
			'LambdaGrünTextBox
			'
			Me.LambdaGrünTextBox.Location = New System.Drawing.Point(157, 49)
			Me.LambdaGrünTextBox.Name = "LambdaGrünTextBox"
			Me.LambdaGrünTextBox.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
			Me.LambdaGrünTextBox.ShowUpDownButtons = False
			Me.LambdaGrünTextBox.Size = New System.Drawing.Size(40, 20)
			Me.LambdaGrünTextBox.TabIndex = 2
			Me.LambdaGrünTextBox.TabStop = False
			Me.LambdaGrünTextBox.TextAlignment = System.Windows.Forms.HorizontalAlignment.Right
			'
			'LambdaRotLabel
			'
			Me.LambdaRotLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.LambdaRotLabel.Location = New System.Drawing.Point(29, 111)
			Me.LambdaRotLabel.Name = "LambdaRotLabel"
			Me.LambdaRotLabel.Size = New System.Drawing.Size(131, 21)
			Me.LambdaRotLabel.TabIndex = 9
			Me.LambdaRotLabel.Text = "Lambda größer als 0"
			'
			'LambdaBisGelbLabel
			'
			Me.LambdaBisGelbLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.LambdaBisGelbLabel.Location = New System.Drawing.Point(29, 79)
			Me.LambdaBisGelbLabel.Name = "LambdaBisGelbLabel"
			Me.LambdaBisGelbLabel.Size = New System.Drawing.Size(76, 21)
			Me.LambdaBisGelbLabel.TabIndex = 5
			Me.LambdaBisGelbLabel.Text = "Lambda bis"
			'
			'LambdaBisGrünLabel
			'
			Me.LambdaBisGrünLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
			Me.LambdaBisGrünLabel.Location = New System.Drawing.Point(29, 48)
			Me.LambdaBisGrünLabel.Name = "LambdaBisGrünLabel"
			Me.LambdaBisGrünLabel.Size = New System.Drawing.Size(76, 21)
			Me.LambdaBisGrünLabel.TabIndex = 1
			Me.LambdaBisGrünLabel.Text = "Lambda bis"
			'
			'RotLabel
			'
			Me.RotLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.RotLabel.ForeColor = System.Drawing.Color.Red
			Me.RotLabel.Location = New System.Drawing.Point(232, 110)
			Me.RotLabel.Name = "RotLabel"
			Me.RotLabel.Size = New System.Drawing.Size(41, 25)
			Me.RotLabel.TabIndex = 11
			Me.RotLabel.Text = "ROT"
			'
			'GelbLabel
			'
			Me.GelbLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.GelbLabel.ForeColor = System.Drawing.Color.Gold
			Me.GelbLabel.Location = New System.Drawing.Point(232, 79)
			Me.GelbLabel.Name = "GelbLabel"
			Me.GelbLabel.Size = New System.Drawing.Size(47, 25)
			Me.GelbLabel.TabIndex = 8
			Me.GelbLabel.Text = "GELB"
			'
			'GrünLabel
			'
			Me.GrünLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.GrünLabel.ForeColor = System.Drawing.Color.LimeGreen
			Me.GrünLabel.Location = New System.Drawing.Point(232, 48)
			Me.GrünLabel.Name = "GrünLabel"
			Me.GrünLabel.Size = New System.Drawing.Size(55, 25)
			Me.GrünLabel.TabIndex = 4
			Me.GrünLabel.Text = "GRÜN"
			'
			'RadLabel8
			'
			Me.RadLabel8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.RadLabel8.Location = New System.Drawing.Point(207, 109)
			Me.RadLabel8.Name = "RadLabel8"
			Me.RadLabel8.Size = New System.Drawing.Size(19, 25)
			Me.RadLabel8.TabIndex = 10
			Me.RadLabel8.Text = "="
			'
			'RadLabel7
			'
			Me.RadLabel7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.RadLabel7.Location = New System.Drawing.Point(207, 78)
			Me.RadLabel7.Name = "RadLabel7"
			Me.RadLabel7.Size = New System.Drawing.Size(19, 25)
			Me.RadLabel7.TabIndex = 7
			Me.RadLabel7.Text = "="
			'
			'RadLabel6
			'
			Me.RadLabel6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.RadLabel6.Location = New System.Drawing.Point(207, 47)
			Me.RadLabel6.Name = "RadLabel6"
			Me.RadLabel6.Size = New System.Drawing.Size(19, 25)
			Me.RadLabel6.TabIndex = 3
			Me.RadLabel6.Text = "="
			'
			'MotorPageViewPage
			'
			Me.MotorPageViewPage.Controls.Add(Me.RadGroupBox3)
			Me.MotorPageViewPage.ItemSize = New System.Drawing.SizeF(117.0!, 28.0!)
			Me.MotorPageViewPage.Location = New System.Drawing.Point(10, 37)
			Me.MotorPageViewPage.Name = "MotorPageViewPage"
			Me.MotorPageViewPage.Size = New System.Drawing.Size(683, 390)
			Me.MotorPageViewPage.Text = "Auswahl des Motors"
			'
			'RadGroupBox3
			'
			Me.RadGroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.RadGroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.RadGroupBox3.BackColor = System.Drawing.Color.White
			Me.RadGroupBox3.Controls.Add(Me.TableLayoutPanel3)
			Me.RadGroupBox3.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.RadGroupBox3.HeaderText = ""
			Me.RadGroupBox3.Location = New System.Drawing.Point(3, 15)
			Me.RadGroupBox3.Name = "RadGroupBox3"
			Me.RadGroupBox3.Size = New System.Drawing.Size(677, 361)
			Me.RadGroupBox3.TabIndex = 0
			'
			'TableLayoutPanel3
			'
			Me.TableLayoutPanel3.ColumnCount = 1
			Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel3.Controls.Add(Me.MotorspaltenRadGridView, 0, 1)
			Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 0)
			Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 9)
			Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
			Me.TableLayoutPanel3.RowCount = 2
			Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
			Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel3.Size = New System.Drawing.Size(378, 347)
			Me.TableLayoutPanel3.TabIndex = 70
			'
			'MotorspaltenRadGridView
			'
			Me.MotorspaltenRadGridView.BackColor = System.Drawing.Color.White
			Me.MotorspaltenRadGridView.Cursor = System.Windows.Forms.Cursors.Default
			Me.MotorspaltenRadGridView.Dock = System.Windows.Forms.DockStyle.Fill
			Me.MotorspaltenRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
			Me.MotorspaltenRadGridView.ForeColor = System.Drawing.Color.Black
			Me.MotorspaltenRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
			Me.MotorspaltenRadGridView.Location = New System.Drawing.Point(3, 37)
			'
			'
			'
			Me.MotorspaltenRadGridView.MasterTemplate.AddNewRowPosition = TeleError.SystemRowPosition.Bottom
			Me.MotorspaltenRadGridView.MasterTemplate.AllowAddNewRow = False
			Me.MotorspaltenRadGridView.MasterTemplate.AllowDeleteRow = False
			Me.MotorspaltenRadGridView.MasterTemplate.AllowRowResize = False
			GridViewCheckBoxColumn1.EnableExpressionEditor = False
			GridViewCheckBoxColumn1.FieldName = "Ausgewählt"
			GridViewCheckBoxColumn1.HeaderText = "Ausgewählt"
			GridViewCheckBoxColumn1.MinWidth = 20
			GridViewCheckBoxColumn1.Name = "Ausgewählt"
			GridViewCheckBoxColumn1.Width = 30
			GridViewTextBoxColumn1.EnableExpressionEditor = False
			GridViewTextBoxColumn1.FieldName = "FeldnameSprachtext"
			GridViewTextBoxColumn1.HeaderText = "FeldnameSprachtext"
			GridViewTextBoxColumn1.Name = "FeldnameSprachtext"
			GridViewTextBoxColumn1.Width = 295
			Me.MotorspaltenRadGridView.MasterTemplate.Columns.AddRange(New TeleError.GridViewDataColumn() {GridViewCheckBoxColumn1, GridViewTextBoxColumn1})
			Me.MotorspaltenRadGridView.MasterTemplate.EnableGrouping = False
			Me.MotorspaltenRadGridView.MasterTemplate.ShowColumnHeaders = False
			Me.MotorspaltenRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
			Me.MotorspaltenRadGridView.Name = "MotorspaltenRadGridView"
			Me.MotorspaltenRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.MotorspaltenRadGridView.Size = New System.Drawing.Size(372, 307)
			Me.MotorspaltenRadGridView.TabIndex = 5
			'
			'TableLayoutPanel4
			'
			Me.TableLayoutPanel4.AutoSize = True
			Me.TableLayoutPanel4.ColumnCount = 5
			Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel4.Controls.Add(Me.SpaltenAnzeigenMotor, 0, 0)
			Me.TableLayoutPanel4.Controls.Add(Me.MotorenspaltenStandardButton, 4, 0)
			Me.TableLayoutPanel4.Controls.Add(Me.MotorenspaltenAlleButton, 2, 0)
			Me.TableLayoutPanel4.Controls.Add(Me.MotorenspaltenKeineButton, 3, 0)
			Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
			Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
			Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
			Me.TableLayoutPanel4.RowCount = 1
			Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel4.Size = New System.Drawing.Size(372, 28)
			Me.TableLayoutPanel4.TabIndex = 0
			'
			'SpaltenAnzeigenMotor
			'
			Me.SpaltenAnzeigenMotor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.SpaltenAnzeigenMotor.ForeColor = System.Drawing.Color.FromArgb(25, 114, 131)
			Me.SpaltenAnzeigenMotor.Location = New System.Drawing.Point(3, 3)
			Me.SpaltenAnzeigenMotor.Name = "SpaltenAnzeigenMotor"
			Me.SpaltenAnzeigenMotor.Size = New System.Drawing.Size(142, 21)
			Me.SpaltenAnzeigenMotor.TabIndex = 70
			Me.SpaltenAnzeigenMotor.Text = "Spalten anzeigen"
			'
			'MotorenspaltenStandardButton
			'
			Me.MotorenspaltenStandardButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.MotorenspaltenStandardButton.Location = New System.Drawing.Point(286, 3)
			Me.MotorenspaltenStandardButton.Name = "MotorenspaltenStandardButton"
			Me.MotorenspaltenStandardButton.Size = New System.Drawing.Size(83, 22)
			Me.MotorenspaltenStandardButton.TabIndex = 73
			Me.MotorenspaltenStandardButton.Text = "Standard"
			'
			'MotorenspaltenAlleButton
			'
			Me.MotorenspaltenAlleButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.MotorenspaltenAlleButton.Location = New System.Drawing.Point(160, 3)
			Me.MotorenspaltenAlleButton.Name = "MotorenspaltenAlleButton"
			Me.MotorenspaltenAlleButton.Size = New System.Drawing.Size(57, 22)
			Me.MotorenspaltenAlleButton.TabIndex = 71
			Me.MotorenspaltenAlleButton.Text = "Alle"
			'
			'MotorenspaltenKeineButton
			'
			Me.MotorenspaltenKeineButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.MotorenspaltenKeineButton.Location = New System.Drawing.Point(223, 3)
			Me.MotorenspaltenKeineButton.Name = "MotorenspaltenKeineButton"
			Me.MotorenspaltenKeineButton.Size = New System.Drawing.Size(57, 22)
			Me.MotorenspaltenKeineButton.TabIndex = 72
			Me.MotorenspaltenKeineButton.Text = "Keine"
			'
			'GetriebePageViewPage
			'
			Me.GetriebePageViewPage.Controls.Add(Me.RadGroupBox4)
			Me.GetriebePageViewPage.ItemSize = New System.Drawing.SizeF(129.0!, 28.0!)
			Me.GetriebePageViewPage.Location = New System.Drawing.Point(10, 37)
			Me.GetriebePageViewPage.Name = "GetriebePageViewPage"
			Me.GetriebePageViewPage.Size = New System.Drawing.Size(683, 390)
			Me.GetriebePageViewPage.Text = "Auswahl des Getriebes"
			'
			'RadGroupBox4
			'
			Me.RadGroupBox4.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.RadGroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.RadGroupBox4.BackColor = System.Drawing.Color.White
			Me.RadGroupBox4.Controls.Add(Me.TableLayoutPanel5)
			Me.RadGroupBox4.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.RadGroupBox4.HeaderText = ""
			Me.RadGroupBox4.Location = New System.Drawing.Point(3, 15)
			Me.RadGroupBox4.Name = "RadGroupBox4"
			Me.RadGroupBox4.Size = New System.Drawing.Size(677, 361)
			Me.RadGroupBox4.TabIndex = 0
			'
			'TableLayoutPanel5
			'
			Me.TableLayoutPanel5.ColumnCount = 1
			Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 0)
			Me.TableLayoutPanel5.Controls.Add(Me.GetriebespaltenRadGridView, 0, 1)
			Me.TableLayoutPanel5.Location = New System.Drawing.Point(5, 9)
			Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
			Me.TableLayoutPanel5.RowCount = 2
			Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
			Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel5.Size = New System.Drawing.Size(378, 347)
			Me.TableLayoutPanel5.TabIndex = 71
			'
			'TableLayoutPanel6
			'
			Me.TableLayoutPanel6.AutoSize = True
			Me.TableLayoutPanel6.ColumnCount = 5
			Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel6.Controls.Add(Me.SpaltenAnzeigenGetriebe, 0, 0)
			Me.TableLayoutPanel6.Controls.Add(Me.GetriebespaltenAlleButton, 2, 0)
			Me.TableLayoutPanel6.Controls.Add(Me.GetriebespaltenKeineButton, 3, 0)
			Me.TableLayoutPanel6.Controls.Add(Me.GetriebespaltenStandardButton, 4, 0)
			Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
			Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
			Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
			Me.TableLayoutPanel6.RowCount = 1
			Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel6.Size = New System.Drawing.Size(372, 28)
			Me.TableLayoutPanel6.TabIndex = 0
			'
			'SpaltenAnzeigenGetriebe
			'
			Me.SpaltenAnzeigenGetriebe.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.SpaltenAnzeigenGetriebe.ForeColor = System.Drawing.Color.FromArgb(25, 114, 131)
			Me.SpaltenAnzeigenGetriebe.Location = New System.Drawing.Point(3, 3)
			Me.SpaltenAnzeigenGetriebe.Name = "SpaltenAnzeigenGetriebe"
			Me.SpaltenAnzeigenGetriebe.Size = New System.Drawing.Size(94, 18)
			Me.SpaltenAnzeigenGetriebe.TabIndex = 75
			Me.SpaltenAnzeigenGetriebe.Text = "Spalten anzeigen"
			'
			'GetriebespaltenAlleButton
			'
			Me.GetriebespaltenAlleButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.GetriebespaltenAlleButton.Location = New System.Drawing.Point(160, 3)
			Me.GetriebespaltenAlleButton.Name = "GetriebespaltenAlleButton"
			Me.GetriebespaltenAlleButton.Size = New System.Drawing.Size(57, 22)
			Me.GetriebespaltenAlleButton.TabIndex = 72
			Me.GetriebespaltenAlleButton.Text = "Alle"
			'
			'GetriebespaltenKeineButton
			'
			Me.GetriebespaltenKeineButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.GetriebespaltenKeineButton.Location = New System.Drawing.Point(223, 3)
			Me.GetriebespaltenKeineButton.Name = "GetriebespaltenKeineButton"
			Me.GetriebespaltenKeineButton.Size = New System.Drawing.Size(57, 22)
			Me.GetriebespaltenKeineButton.TabIndex = 73
			Me.GetriebespaltenKeineButton.Text = "Keine"
			'
			'GetriebespaltenStandardButton
			'
			Me.GetriebespaltenStandardButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.GetriebespaltenStandardButton.Location = New System.Drawing.Point(286, 3)
			Me.GetriebespaltenStandardButton.Name = "GetriebespaltenStandardButton"
			Me.GetriebespaltenStandardButton.Size = New System.Drawing.Size(83, 22)
			Me.GetriebespaltenStandardButton.TabIndex = 74
			Me.GetriebespaltenStandardButton.Text = "Standard"
			'
			'GetriebespaltenRadGridView
			'
			Me.GetriebespaltenRadGridView.BackColor = System.Drawing.Color.White
			Me.GetriebespaltenRadGridView.Cursor = System.Windows.Forms.Cursors.Default
			Me.GetriebespaltenRadGridView.Dock = System.Windows.Forms.DockStyle.Fill
			Me.GetriebespaltenRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
			Me.GetriebespaltenRadGridView.ForeColor = System.Drawing.Color.Black
			Me.GetriebespaltenRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
			Me.GetriebespaltenRadGridView.Location = New System.Drawing.Point(3, 37)
			'
			'
			'
			Me.GetriebespaltenRadGridView.MasterTemplate.AddNewRowPosition = TeleError.SystemRowPosition.Bottom
			Me.GetriebespaltenRadGridView.MasterTemplate.AllowAddNewRow = False
			Me.GetriebespaltenRadGridView.MasterTemplate.AllowDeleteRow = False
			Me.GetriebespaltenRadGridView.MasterTemplate.AllowRowResize = False
			GridViewCheckBoxColumn2.EnableExpressionEditor = False
			GridViewCheckBoxColumn2.FieldName = "Ausgewählt"
			GridViewCheckBoxColumn2.HeaderText = "Ausgewählt"
			GridViewCheckBoxColumn2.MinWidth = 20
			GridViewCheckBoxColumn2.Name = "Ausgewählt"
			GridViewCheckBoxColumn2.Width = 30
			GridViewTextBoxColumn2.EnableExpressionEditor = False
			GridViewTextBoxColumn2.FieldName = "FeldnameSprachtext"
			GridViewTextBoxColumn2.HeaderText = "FeldnameSprachtext"
			GridViewTextBoxColumn2.Name = "FeldnameSprachtext"
			GridViewTextBoxColumn2.Width = 295
			Me.GetriebespaltenRadGridView.MasterTemplate.Columns.AddRange(New TeleError.GridViewDataColumn() {GridViewCheckBoxColumn2, GridViewTextBoxColumn2})
			Me.GetriebespaltenRadGridView.MasterTemplate.EnableGrouping = False
			Me.GetriebespaltenRadGridView.MasterTemplate.ShowColumnHeaders = False
			Me.GetriebespaltenRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition2
			Me.GetriebespaltenRadGridView.Name = "GetriebespaltenRadGridView"
			Me.GetriebespaltenRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.GetriebespaltenRadGridView.Size = New System.Drawing.Size(372, 307)
			Me.GetriebespaltenRadGridView.TabIndex = 4
			'
			'RitzelRadPageViewPage
			'
			Me.RitzelRadPageViewPage.Controls.Add(Me.RadGroupBox7)
			Me.RitzelRadPageViewPage.ItemSize = New System.Drawing.SizeF(113.0!, 28.0!)
			Me.RitzelRadPageViewPage.Location = New System.Drawing.Point(10, 37)
			Me.RitzelRadPageViewPage.Name = "RitzelRadPageViewPage"
			Me.RitzelRadPageViewPage.Size = New System.Drawing.Size(683, 390)
			Me.RitzelRadPageViewPage.Text = "Auswahl des Ritzels"
			'
			'RadGroupBox7
			'
			Me.RadGroupBox7.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.RadGroupBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.RadGroupBox7.BackColor = System.Drawing.Color.White
			Me.RadGroupBox7.Controls.Add(Me.TableLayoutPanel7)
			Me.RadGroupBox7.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.RadGroupBox7.HeaderText = ""
			Me.RadGroupBox7.Location = New System.Drawing.Point(3, 15)
			Me.RadGroupBox7.Name = "RadGroupBox7"
			Me.RadGroupBox7.Size = New System.Drawing.Size(677, 361)
			Me.RadGroupBox7.TabIndex = 1
			'
			'TableLayoutPanel7
			'
			Me.TableLayoutPanel7.ColumnCount = 1
			Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel7.Controls.Add(Me.RitzelspaltenRadGridView, 0, 1)
			Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 0)
			Me.TableLayoutPanel7.Location = New System.Drawing.Point(5, 9)
			Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
			Me.TableLayoutPanel7.RowCount = 2
			Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
			Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel7.Size = New System.Drawing.Size(378, 347)
			Me.TableLayoutPanel7.TabIndex = 71
			'
			'RitzelspaltenRadGridView
			'
			Me.RitzelspaltenRadGridView.BackColor = System.Drawing.Color.White
			Me.RitzelspaltenRadGridView.Cursor = System.Windows.Forms.Cursors.Default
			Me.RitzelspaltenRadGridView.Dock = System.Windows.Forms.DockStyle.Fill
			Me.RitzelspaltenRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
			Me.RitzelspaltenRadGridView.ForeColor = System.Drawing.Color.Black
			Me.RitzelspaltenRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
			Me.RitzelspaltenRadGridView.Location = New System.Drawing.Point(3, 37)
			'
			'
			'
			Me.RitzelspaltenRadGridView.MasterTemplate.AddNewRowPosition = TeleError.SystemRowPosition.Bottom
			Me.RitzelspaltenRadGridView.MasterTemplate.AllowAddNewRow = False
			Me.RitzelspaltenRadGridView.MasterTemplate.AllowDeleteRow = False
			Me.RitzelspaltenRadGridView.MasterTemplate.AllowRowResize = False
			GridViewCheckBoxColumn3.EnableExpressionEditor = False
			GridViewCheckBoxColumn3.FieldName = "Ausgewählt"
			GridViewCheckBoxColumn3.HeaderText = "Ausgewählt"
			GridViewCheckBoxColumn3.MinWidth = 20
			GridViewCheckBoxColumn3.Name = "Ausgewählt"
			GridViewCheckBoxColumn3.Width = 30
			GridViewTextBoxColumn3.EnableExpressionEditor = False
			GridViewTextBoxColumn3.FieldName = "FeldnameSprachtext"
			GridViewTextBoxColumn3.HeaderText = "FeldnameSprachtext"
			GridViewTextBoxColumn3.Name = "FeldnameSprachtext"
			GridViewTextBoxColumn3.Width = 295
			Me.RitzelspaltenRadGridView.MasterTemplate.Columns.AddRange(New TeleError.GridViewDataColumn() {GridViewCheckBoxColumn3, GridViewTextBoxColumn3})
			Me.RitzelspaltenRadGridView.MasterTemplate.EnableGrouping = False
			Me.RitzelspaltenRadGridView.MasterTemplate.ShowColumnHeaders = False
			Me.RitzelspaltenRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition3
			Me.RitzelspaltenRadGridView.Name = "RitzelspaltenRadGridView"
			Me.RitzelspaltenRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.RitzelspaltenRadGridView.Size = New System.Drawing.Size(372, 307)
			Me.RitzelspaltenRadGridView.TabIndex = 5
			'
			'TableLayoutPanel8
			'
			Me.TableLayoutPanel8.AutoSize = True
			Me.TableLayoutPanel8.ColumnCount = 5
			Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel8.Controls.Add(Me.SpaltenAnzeigenRitzelLabel, 0, 0)
			Me.TableLayoutPanel8.Controls.Add(Me.RitzelspaltenAlleRadButton, 2, 0)
			Me.TableLayoutPanel8.Controls.Add(Me.RitzelspaltenKeineRadButton, 3, 0)
			Me.TableLayoutPanel8.Controls.Add(Me.RitzelspaltenStandardRadButton, 4, 0)
			Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
			Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
			Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
			Me.TableLayoutPanel8.RowCount = 1
			Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel8.Size = New System.Drawing.Size(372, 28)
			Me.TableLayoutPanel8.TabIndex = 0
			'
			'SpaltenAnzeigenRitzelLabel
			'
			Me.SpaltenAnzeigenRitzelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.SpaltenAnzeigenRitzelLabel.ForeColor = System.Drawing.Color.FromArgb(25, 114, 131)
			Me.SpaltenAnzeigenRitzelLabel.Location = New System.Drawing.Point(3, 3)
			Me.SpaltenAnzeigenRitzelLabel.Name = "SpaltenAnzeigenRitzelLabel"
			Me.SpaltenAnzeigenRitzelLabel.Size = New System.Drawing.Size(142, 21)
			Me.SpaltenAnzeigenRitzelLabel.TabIndex = 71
			Me.SpaltenAnzeigenRitzelLabel.Text = "Spalten anzeigen"
			'
			'RitzelspaltenAlleRadButton
			'
			Me.RitzelspaltenAlleRadButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.RitzelspaltenAlleRadButton.Location = New System.Drawing.Point(160, 3)
			Me.RitzelspaltenAlleRadButton.Name = "RitzelspaltenAlleRadButton"
			Me.RitzelspaltenAlleRadButton.Size = New System.Drawing.Size(57, 22)
			Me.RitzelspaltenAlleRadButton.TabIndex = 72
			Me.RitzelspaltenAlleRadButton.Text = "Alle"
			'
			'RitzelspaltenKeineRadButton
			'
			Me.RitzelspaltenKeineRadButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.RitzelspaltenKeineRadButton.Location = New System.Drawing.Point(223, 3)
			Me.RitzelspaltenKeineRadButton.Name = "RitzelspaltenKeineRadButton"
			Me.RitzelspaltenKeineRadButton.Size = New System.Drawing.Size(57, 22)
			Me.RitzelspaltenKeineRadButton.TabIndex = 73
			Me.RitzelspaltenKeineRadButton.Text = "Keine"
			'
			'RitzelspaltenStandardRadButton
			'
			Me.RitzelspaltenStandardRadButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.RitzelspaltenStandardRadButton.Location = New System.Drawing.Point(286, 3)
			Me.RitzelspaltenStandardRadButton.Name = "RitzelspaltenStandardRadButton"
			Me.RitzelspaltenStandardRadButton.Size = New System.Drawing.Size(83, 22)
			Me.RitzelspaltenStandardRadButton.TabIndex = 74
			Me.RitzelspaltenStandardRadButton.Text = "Standard"
			'
			'ProxyPageViewPage
			'
			Me.ProxyPageViewPage.Controls.Add(Me.RadGroupBox5)
			Me.ProxyPageViewPage.ItemSize = New System.Drawing.SizeF(79.0!, 28.0!)
			Me.ProxyPageViewPage.Location = New System.Drawing.Point(10, 37)
			Me.ProxyPageViewPage.Name = "ProxyPageViewPage"
			Me.ProxyPageViewPage.Size = New System.Drawing.Size(683, 367)
			Me.ProxyPageViewPage.Text = "Proxy-Server"
			'
			'RadGroupBox5
			'
			Me.RadGroupBox5.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
			Me.RadGroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.RadGroupBox5.BackColor = System.Drawing.Color.White
			Me.RadGroupBox5.Controls.Add(Me.ProxyEinstellungen)
			Me.RadGroupBox5.Font = New System.Drawing.Font("Arial", 8.25!)
			Me.RadGroupBox5.HeaderText = ""
			Me.RadGroupBox5.Location = New System.Drawing.Point(3, 3)
			Me.RadGroupBox5.Name = "RadGroupBox5"
			Me.RadGroupBox5.Size = New System.Drawing.Size(677, 361)
			Me.RadGroupBox5.TabIndex = 1
			'
			'ProxyEinstellungen
			'
			Me.ProxyEinstellungen.Authentifizierung = CType(1, NORROVIO.[Lib].Enums.ProxyAuthentifizierung)
			Me.ProxyEinstellungen.BackColor = System.Drawing.Color.White
			Me.ProxyEinstellungen.Benutzer = ""
			Me.ProxyEinstellungen.Domäne = ""
			Me.ProxyEinstellungen.Location = New System.Drawing.Point(3, 3)
			Me.ProxyEinstellungen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
			Me.ProxyEinstellungen.Name = "ProxyEinstellungen"
			Me.ProxyEinstellungen.Passwort = ""
			Me.ProxyEinstellungen.Size = New System.Drawing.Size(282, 196)
			Me.ProxyEinstellungen.TabIndex = 0
			'
			'TableLayoutPanel2
			'
			Me.TableLayoutPanel2.ColumnCount = 2
			Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
			Me.TableLayoutPanel2.Controls.Add(Me.AbbrechenButton, 0, 0)
			Me.TableLayoutPanel2.Controls.Add(Me.ÜbernehmenButton, 0, 0)
			Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
			Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 447)
			Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
			Me.TableLayoutPanel2.RowCount = 1
			Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel2.Size = New System.Drawing.Size(704, 44)
			Me.TableLayoutPanel2.TabIndex = 2
			'
			'AbbrechenButton
			'
			Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.None
			Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
			Me.AbbrechenButton.Location = New System.Drawing.Point(599, 7)
			Me.AbbrechenButton.Name = "AbbrechenButton"
			Me.AbbrechenButton.Size = New System.Drawing.Size(102, 30)
			Me.AbbrechenButton.TabIndex = 18
			Me.AbbrechenButton.Text = "Abbrechen"
			'
			'ÜbernehmenButton
			'
			Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
			Me.ÜbernehmenButton.Location = New System.Drawing.Point(484, 7)
			Me.ÜbernehmenButton.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
			Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
			Me.ÜbernehmenButton.Size = New System.Drawing.Size(102, 30)
			Me.ÜbernehmenButton.TabIndex = 17
			Me.ÜbernehmenButton.Text = "Übernehmen"
			'
			'AllgemeineEinstellungen
			'
			Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
			Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
			Me.BackColor = System.Drawing.Color.White
			Me.ClientSize = New System.Drawing.Size(710, 494)
			Me.Controls.Add(Me.TableLayoutPanel1)
			Me.Name = "AllgemeineEinstellungen"
			Me.Text = "AllgemeineEinstellungen"
			Me.TableLayoutPanel1.ResumeLayout(False)
			CType(Me.TabPageView, System.ComponentModel.ISupportInitialize).EndInit()
			Me.TabPageView.ResumeLayout(False)
			Me.AllgemeinPageViewPage.ResumeLayout(False)
			CType(Me.RadGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RadGroupBox8.ResumeLayout(False)
			Me.RadGroupBox8.PerformLayout()
			CType(Me.GrenzwertDerSprungbeschleunigungLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.SchrittmotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RadGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RadGroupBox6.ResumeLayout(False)
			Me.RadGroupBox6.PerformLayout()
			CType(Me.TausendertrennzeichenRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.DezimaltrennzeichenRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.TausendertrennzeichenRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.DezimaltrennzeichenTextBox, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.TrennzeichenVomBetriebssystemUebernehmenRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.ErgebnisseEingabefelderMarkierenRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.FensteranordnungWiederherstellenRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RadGroupBox2.ResumeLayout(False)
			Me.RadGroupBox2.PerformLayout()
			CType(Me.DateiendungVerknüpfenLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.DateiendungVerknüpfenCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.GetriebetypGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
			Me.GetriebetypGroupBox.ResumeLayout(False)
			Me.GetriebetypGroupBox.PerformLayout()
			CType(Me.MessuhrenLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.MessuhrenAusblendenRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.MessuhrenEinblendenRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RadGroupBox1.ResumeLayout(False)
			Me.RadGroupBox1.PerformLayout()
			CType(Me.MassenträgheitSchnellanzeigeLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.LambdaGelbTextBox, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.LambdaGrünTextBox, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.LambdaRotLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.LambdaBisGelbLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.LambdaBisGrünLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RotLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.GelbLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.GrünLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RadLabel8, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RadLabel7, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RadLabel6, System.ComponentModel.ISupportInitialize).EndInit()
			Me.MotorPageViewPage.ResumeLayout(False)
			CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RadGroupBox3.ResumeLayout(False)
			Me.TableLayoutPanel3.ResumeLayout(False)
			Me.TableLayoutPanel3.PerformLayout()
			CType(Me.MotorspaltenRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.MotorspaltenRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
			Me.TableLayoutPanel4.ResumeLayout(False)
			Me.TableLayoutPanel4.PerformLayout()
			CType(Me.SpaltenAnzeigenMotor, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.MotorenspaltenStandardButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.MotorenspaltenAlleButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.MotorenspaltenKeineButton, System.ComponentModel.ISupportInitialize).EndInit()
			Me.GetriebePageViewPage.ResumeLayout(False)
			CType(Me.RadGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RadGroupBox4.ResumeLayout(False)
			Me.TableLayoutPanel5.ResumeLayout(False)
			Me.TableLayoutPanel5.PerformLayout()
			Me.TableLayoutPanel6.ResumeLayout(False)
			Me.TableLayoutPanel6.PerformLayout()
			CType(Me.SpaltenAnzeigenGetriebe, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.GetriebespaltenAlleButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.GetriebespaltenKeineButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.GetriebespaltenStandardButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.GetriebespaltenRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.GetriebespaltenRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RitzelRadPageViewPage.ResumeLayout(False)
			CType(Me.RadGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RadGroupBox7.ResumeLayout(False)
			Me.TableLayoutPanel7.ResumeLayout(False)
			Me.TableLayoutPanel7.PerformLayout()
			CType(Me.RitzelspaltenRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RitzelspaltenRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
			Me.TableLayoutPanel8.ResumeLayout(False)
			Me.TableLayoutPanel8.PerformLayout()
			CType(Me.SpaltenAnzeigenRitzelLabel, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RitzelspaltenAlleRadButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RitzelspaltenKeineRadButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.RitzelspaltenStandardRadButton, System.ComponentModel.ISupportInitialize).EndInit()
			Me.ProxyPageViewPage.ResumeLayout(False)
			CType(Me.RadGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
			Me.RadGroupBox5.ResumeLayout(False)
			Me.TableLayoutPanel2.ResumeLayout(False)
			CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
			Me.ResumeLayout(False)

		End Sub

		Friend WithEvents TableLayoutPanel1 As TeleError.DoubleBufferedTableLayoutPanel
		Friend WithEvents TabPageView As TeleError.RadPageView
		Friend WithEvents AllgemeinPageViewPage As TeleError.RadPageViewPage
		Protected WithEvents RadGroupBox8 As TeleError.RadGroupBox
		Friend WithEvents GrenzwertDerSprungbeschleunigungLabel As TeleError.RadLabel
		Friend WithEvents GrenzwertSprungbeschleunigung_TechnischerWert As UI.Controls.TechnischerWert
		Friend WithEvents SchrittmotorLabel As TeleError.RadLabel
		Protected WithEvents RadGroupBox6 As TeleError.RadGroupBox
		Protected WithEvents TausendertrennzeichenRadLabel As TeleError.RadLabel
		Protected WithEvents DezimaltrennzeichenRadLabel As TeleError.RadLabel
		Protected WithEvents TausendertrennzeichenRadTextBox As TeleError.RadTextBox
		Protected WithEvents DezimaltrennzeichenTextBox As TeleError.RadTextBox
		Friend WithEvents TrennzeichenVomBetriebssystemUebernehmenRadCheckBox As TeleError.RadCheckBox
		Friend WithEvents ErgebnisseEingabefelderMarkierenRadCheckBox As TeleError.RadCheckBox
		Friend WithEvents FensteranordnungWiederherstellenRadCheckBox As TeleError.RadCheckBox
		Protected WithEvents RadGroupBox2 As TeleError.RadGroupBox
		Friend WithEvents DateiendungVerknüpfenLabel As TeleError.RadLabel
		Friend WithEvents DateiendungVerknüpfenCheckBox As TeleError.RadCheckBox
		Protected WithEvents GetriebetypGroupBox As TeleError.RadGroupBox
		Friend WithEvents MessuhrenLabel As TeleError.RadLabel
		Friend WithEvents MessuhrenAusblendenRadioButton As TeleError.RadRadioButton
		Friend WithEvents MessuhrenEinblendenRadioButton As TeleError.RadRadioButton
		Protected WithEvents RadGroupBox1 As TeleError.RadGroupBox
		Friend WithEvents MassenträgheitSchnellanzeigeLabel As TeleError.RadLabel
		Friend WithEvents LambdaGelbTextBox As TeleError.RadSpinEditor
		Friend WithEvents LambdaGrünTextBox As TeleError.RadSpinEditor
		Friend WithEvents LambdaRotLabel As TeleError.RadLabel
		Friend WithEvents LambdaBisGelbLabel As TeleError.RadLabel
		Friend WithEvents LambdaBisGrünLabel As TeleError.RadLabel
		Friend WithEvents RotLabel As TeleError.RadLabel
		Friend WithEvents GelbLabel As TeleError.RadLabel
		Friend WithEvents GrünLabel As TeleError.RadLabel
		Friend WithEvents RadLabel8 As TeleError.RadLabel
		Friend WithEvents RadLabel7 As TeleError.RadLabel
		Friend WithEvents RadLabel6 As TeleError.RadLabel
		Friend WithEvents MotorPageViewPage As TeleError.RadPageViewPage
		Protected WithEvents RadGroupBox3 As TeleError.RadGroupBox
		Friend WithEvents GetriebePageViewPage As TeleError.RadPageViewPage
		Protected WithEvents RadGroupBox4 As TeleError.RadGroupBox
		Friend WithEvents GetriebespaltenRadGridView As TeleError.RadGridView
		Friend WithEvents RitzelRadPageViewPage As TeleError.RadPageViewPage
		Protected WithEvents RadGroupBox7 As TeleError.RadGroupBox
		Friend WithEvents ProxyPageViewPage As TeleError.RadPageViewPage
		Protected WithEvents RadGroupBox5 As TeleError.RadGroupBox
		Friend WithEvents ProxyEinstellungen As UI.Controls.ProxyEinstellungen
		Friend WithEvents TableLayoutPanel2 As TeleError.DoubleBufferedTableLayoutPanel
		Friend WithEvents ÜbernehmenButton As TeleError.RadButton
		Friend WithEvents AbbrechenButton As TeleError.RadButton
		Friend WithEvents TableLayoutPanel3 As TeleError.DoubleBufferedTableLayoutPanel
		Friend WithEvents MotorspaltenRadGridView As TeleError.RadGridView
		Friend WithEvents TableLayoutPanel4 As TeleError.DoubleBufferedTableLayoutPanel
		Friend WithEvents SpaltenAnzeigenMotor As TeleError.RadLabel
		Friend WithEvents MotorenspaltenStandardButton As TeleError.RadButton
		Friend WithEvents MotorenspaltenKeineButton As TeleError.RadButton
		Friend WithEvents MotorenspaltenAlleButton As TeleError.RadButton
		Friend WithEvents TableLayoutPanel5 As TeleError.DoubleBufferedTableLayoutPanel
		Friend WithEvents TableLayoutPanel6 As TeleError.DoubleBufferedTableLayoutPanel
		Friend WithEvents GetriebespaltenAlleButton As TeleError.RadButton
		Friend WithEvents GetriebespaltenKeineButton As TeleError.RadButton
		Friend WithEvents GetriebespaltenStandardButton As TeleError.RadButton
		Friend WithEvents TableLayoutPanel7 As TeleError.DoubleBufferedTableLayoutPanel
		Friend WithEvents TableLayoutPanel8 As TeleError.DoubleBufferedTableLayoutPanel
		Friend WithEvents RitzelspaltenRadGridView As TeleError.RadGridView
		Friend WithEvents SpaltenAnzeigenRitzelLabel As TeleError.RadLabel
		Friend WithEvents RitzelspaltenAlleRadButton As TeleError.RadButton
		Friend WithEvents RitzelspaltenKeineRadButton As TeleError.RadButton
		Friend WithEvents RitzelspaltenStandardRadButton As TeleError.RadButton
		Friend WithEvents SpaltenAnzeigenGetriebe As TeleError.RadLabel
	End Class
End Namespace
