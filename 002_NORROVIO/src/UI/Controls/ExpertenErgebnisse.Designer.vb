Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ExpertenErgebnisse
    Inherits NORROVIO.UI.Common.NorrovioControl


    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.VerzahnungRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AbtriebswellenlagerungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.L10AbtriebswelleAErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.L10AbtriebswelleBErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.PlanetenradlagerungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.L10Planetenradstufe1ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.L10Planetenradstufe2ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.L10Planetenradstufe3ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.WinkelstufenlagerungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.L10WinkelantriebAErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.L10WinkelantriebBErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.L10WinkelabtriebAErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.L10WinkelabtriebBErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.PlanetenträgerlagerungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.L10PlanetenträgerErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.AntriebsritzellagerungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.L10AntriebsritzelErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.ZusatzinformationenLabel = New Telerik.WinControls.UI.RadLabel()
        Me.MittleresDrehmoment1ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.MittleresDrehmoment2ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.DynamischeWellensicherheitLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DynamischeWellensicherheitSd1ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.DynamischeWellensicherheitSd2ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.DynamischeWellensicherheitSd3ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.StatischeWellensicherheitLabel = New Telerik.WinControls.UI.RadLabel()
        Me.StatischeWellensicherheitSf1ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.StatischeWellensicherheitSf2ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.StatischeWellensicherheitSf3ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.ThermikLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErwarteteGetriebetemperaturErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.MotorLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ZyklischeThermischeAuslastungErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.RitzelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.RitzelSicherheitRitzelErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.RitzelSicherheitSchnittstelleErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.LastwechselProZyklusExpertenErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.UebertragungsElementeRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungSpannsystemExpertenErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.AuslastungInnereKomponentenExpertenErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.EigenfrequenzExpertenErgebnisItem = New NORROVIO.UI.Controls.ExpertenErgebnisItem()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.RadScrollablePanel1 = New Telerik.WinControls.UI.RadScrollablePanel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.VerzahnungRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbtriebswellenlagerungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlanetenradlagerungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinkelstufenlagerungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlanetenträgerlagerungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AntriebsritzellagerungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZusatzinformationenLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DynamischeWellensicherheitLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatischeWellensicherheitLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThermikLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RitzelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebertragungsElementeRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadScrollablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadScrollablePanel1.PanelContainer.SuspendLayout()
        Me.RadScrollablePanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.VerzahnungRadLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.AbtriebswellenlagerungLabel, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.L10AbtriebswelleAErgebnisItem, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.L10AbtriebswelleBErgebnisItem, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.PlanetenradlagerungLabel, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.L10Planetenradstufe1ErgebnisItem, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.L10Planetenradstufe2ErgebnisItem, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.L10Planetenradstufe3ErgebnisItem, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.WinkelstufenlagerungLabel, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.L10WinkelantriebAErgebnisItem, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.L10WinkelantriebBErgebnisItem, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.L10WinkelabtriebAErgebnisItem, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.L10WinkelabtriebBErgebnisItem, 0, 17)
        Me.TableLayoutPanel1.Controls.Add(Me.PlanetenträgerlagerungLabel, 0, 18)
        Me.TableLayoutPanel1.Controls.Add(Me.L10PlanetenträgerErgebnisItem, 0, 19)
        Me.TableLayoutPanel1.Controls.Add(Me.AntriebsritzellagerungLabel, 0, 20)
        Me.TableLayoutPanel1.Controls.Add(Me.L10AntriebsritzelErgebnisItem, 0, 21)
        Me.TableLayoutPanel1.Controls.Add(Me.ZusatzinformationenLabel, 0, 22)
        Me.TableLayoutPanel1.Controls.Add(Me.MittleresDrehmoment1ErgebnisItem, 0, 23)
        Me.TableLayoutPanel1.Controls.Add(Me.MittleresDrehmoment2ErgebnisItem, 0, 24)
        Me.TableLayoutPanel1.Controls.Add(Me.MittleresAbtriebsdrehmoment33ErgebnisItem, 0, 25)
        Me.TableLayoutPanel1.Controls.Add(Me.MittleresAbtriebsdrehmoment3ErgebnisItem, 0, 26)
        Me.TableLayoutPanel1.Controls.Add(Me.DynamischeWellensicherheitLabel, 0, 30)
        Me.TableLayoutPanel1.Controls.Add(Me.DynamischeWellensicherheitSd1ErgebnisItem, 0, 31)
        Me.TableLayoutPanel1.Controls.Add(Me.DynamischeWellensicherheitSd2ErgebnisItem, 0, 32)
        Me.TableLayoutPanel1.Controls.Add(Me.DynamischeWellensicherheitSd3ErgebnisItem, 0, 33)
        Me.TableLayoutPanel1.Controls.Add(Me.StatischeWellensicherheitLabel, 0, 34)
        Me.TableLayoutPanel1.Controls.Add(Me.StatischeWellensicherheitSf1ErgebnisItem, 0, 35)
        Me.TableLayoutPanel1.Controls.Add(Me.StatischeWellensicherheitSf2ErgebnisItem, 0, 36)
        Me.TableLayoutPanel1.Controls.Add(Me.StatischeWellensicherheitSf3ErgebnisItem, 0, 37)
        Me.TableLayoutPanel1.Controls.Add(Me.ThermikLabel, 0, 41)
        Me.TableLayoutPanel1.Controls.Add(Me.ErwarteteGetriebetemperaturErgebnisItem, 0, 42)
        Me.TableLayoutPanel1.Controls.Add(Me.Schmierstoffgebrauchsdauer1ErgebnisItem, 0, 43)
        Me.TableLayoutPanel1.Controls.Add(Me.Schmierstoffgebrauchsdauer2ErgebnisItem, 0, 44)
        Me.TableLayoutPanel1.Controls.Add(Me.MotorLabel, 0, 45)
        Me.TableLayoutPanel1.Controls.Add(Me.ZyklischeThermischeAuslastungErgebnisItem, 0, 46)
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelLabel, 0, 47)
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelSicherheitRitzelErgebnisItem, 0, 48)
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelSicherheitSchnittstelleErgebnisItem, 0, 49)
        Me.TableLayoutPanel1.Controls.Add(Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MittleresAbtriebsdrehmoment7ErgebnisItem, 0, 27)
        Me.TableLayoutPanel1.Controls.Add(Me.LastwechselProZyklusExpertenErgebnisItem, 0, 28)
        Me.TableLayoutPanel1.Controls.Add(Me.UebertragungsElementeRadLabel, 0, 38)
        Me.TableLayoutPanel1.Controls.Add(Me.AuslastungSpannsystemExpertenErgebnisItem, 0, 39)
        Me.TableLayoutPanel1.Controls.Add(Me.AuslastungInnereKomponentenExpertenErgebnisItem, 0, 40)
        Me.TableLayoutPanel1.Controls.Add(Me.EigenfrequenzExpertenErgebnisItem, 0, 29)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 51
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(201, 1212)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem
        '
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.AutoSize = True
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.BackColor = System.Drawing.Color.White
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Verzahnung
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.InfoButtonEnabled = False
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.Location = New System.Drawing.Point(0, 76)
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.Name = "VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem, "NORROVIO_Lebensdauer_Planetenstufe3")
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.TabIndex = 43
        Me.VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.Text = "L<sub>PS3</sub>"
        '
        'VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem
        '
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.AutoSize = True
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.BackColor = System.Drawing.Color.White
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Verzahnung
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.InfoButtonEnabled = False
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.Location = New System.Drawing.Point(0, 51)
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.Name = "VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem, "NORROVIO_Lebensdauer_Planetenstufe2")
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.TabIndex = 42
        Me.VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.Text = "L<sub>PS2</sub>"
        '
        'VerzahnungRadLabel
        '
        Me.VerzahnungRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VerzahnungRadLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerzahnungRadLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.VerzahnungRadLabel.Location = New System.Drawing.Point(3, 3)
        Me.VerzahnungRadLabel.Name = "VerzahnungRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerzahnungRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerzahnungRadLabel, Nothing)
        Me.VerzahnungRadLabel.Size = New System.Drawing.Size(70, 18)
        Me.VerzahnungRadLabel.TabIndex = 38
        Me.VerzahnungRadLabel.Text = "Verzahnung"
        '
        'AbtriebswellenlagerungLabel
        '
        Me.AbtriebswellenlagerungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AbtriebswellenlagerungLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbtriebswellenlagerungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AbtriebswellenlagerungLabel.Location = New System.Drawing.Point(3, 127)
        Me.AbtriebswellenlagerungLabel.Name = "AbtriebswellenlagerungLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbtriebswellenlagerungLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbtriebswellenlagerungLabel, Nothing)
        Me.AbtriebswellenlagerungLabel.Size = New System.Drawing.Size(134, 18)
        Me.AbtriebswellenlagerungLabel.TabIndex = 0
        Me.AbtriebswellenlagerungLabel.Text = "Abtriebswellenlagerung"
        '
        'L10AbtriebswelleAErgebnisItem
        '
        Me.L10AbtriebswelleAErgebnisItem.AutoSize = True
        Me.L10AbtriebswelleAErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10AbtriebswelleAErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10AbtriebswelleAErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10AbtriebswelleAErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.AbtriebsWellenLagerung
        Me.L10AbtriebswelleAErgebnisItem.Location = New System.Drawing.Point(0, 150)
        Me.L10AbtriebswelleAErgebnisItem.Name = "L10AbtriebswelleAErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10AbtriebswelleAErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10AbtriebswelleAErgebnisItem, "NORROVIO_Druck_LAA")
        Me.L10AbtriebswelleAErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10AbtriebswelleAErgebnisItem.TabIndex = 1
        Me.L10AbtriebswelleAErgebnisItem.Text = "L<sub>10hA</sub>"
        '
        'L10AbtriebswelleBErgebnisItem
        '
        Me.L10AbtriebswelleBErgebnisItem.AutoSize = True
        Me.L10AbtriebswelleBErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10AbtriebswelleBErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10AbtriebswelleBErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10AbtriebswelleBErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.AbtriebsWellenLagerung
        Me.L10AbtriebswelleBErgebnisItem.Location = New System.Drawing.Point(0, 175)
        Me.L10AbtriebswelleBErgebnisItem.Name = "L10AbtriebswelleBErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10AbtriebswelleBErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10AbtriebswelleBErgebnisItem, "NORROVIO_Druck_LBA")
        Me.L10AbtriebswelleBErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10AbtriebswelleBErgebnisItem.TabIndex = 2
        Me.L10AbtriebswelleBErgebnisItem.Text = "L<sub>10hB</sub>"
        '
        'PlanetenradlagerungLabel
        '
        Me.PlanetenradlagerungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PlanetenradlagerungLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlanetenradlagerungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.PlanetenradlagerungLabel.Location = New System.Drawing.Point(3, 201)
        Me.PlanetenradlagerungLabel.Name = "PlanetenradlagerungLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PlanetenradlagerungLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PlanetenradlagerungLabel, Nothing)
        Me.PlanetenradlagerungLabel.Size = New System.Drawing.Size(118, 18)
        Me.PlanetenradlagerungLabel.TabIndex = 10
        Me.PlanetenradlagerungLabel.Text = "Planetenradlagerung"
        '
        'L10Planetenradstufe1ErgebnisItem
        '
        Me.L10Planetenradstufe1ErgebnisItem.AutoSize = True
        Me.L10Planetenradstufe1ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10Planetenradstufe1ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10Planetenradstufe1ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10Planetenradstufe1ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Planetenradlagerung
        Me.L10Planetenradstufe1ErgebnisItem.Location = New System.Drawing.Point(0, 224)
        Me.L10Planetenradstufe1ErgebnisItem.Name = "L10Planetenradstufe1ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10Planetenradstufe1ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10Planetenradstufe1ErgebnisItem, "NORROVIO_Druck_LP1")
        Me.L10Planetenradstufe1ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10Planetenradstufe1ErgebnisItem.TabIndex = 4
        Me.L10Planetenradstufe1ErgebnisItem.Text = "L<sub>10hpl1</sub>"
        '
        'L10Planetenradstufe2ErgebnisItem
        '
        Me.L10Planetenradstufe2ErgebnisItem.AutoSize = True
        Me.L10Planetenradstufe2ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10Planetenradstufe2ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10Planetenradstufe2ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10Planetenradstufe2ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Planetenradlagerung
        Me.L10Planetenradstufe2ErgebnisItem.Location = New System.Drawing.Point(0, 249)
        Me.L10Planetenradstufe2ErgebnisItem.Name = "L10Planetenradstufe2ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10Planetenradstufe2ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10Planetenradstufe2ErgebnisItem, "NORROVIO_Druck_LP2")
        Me.L10Planetenradstufe2ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10Planetenradstufe2ErgebnisItem.TabIndex = 5
        Me.L10Planetenradstufe2ErgebnisItem.Text = "L<sub>10hpl2</sub>"
        '
        'L10Planetenradstufe3ErgebnisItem
        '
        Me.L10Planetenradstufe3ErgebnisItem.AutoSize = True
        Me.L10Planetenradstufe3ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10Planetenradstufe3ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10Planetenradstufe3ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10Planetenradstufe3ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Planetenradlagerung
        Me.L10Planetenradstufe3ErgebnisItem.Location = New System.Drawing.Point(0, 274)
        Me.L10Planetenradstufe3ErgebnisItem.Name = "L10Planetenradstufe3ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10Planetenradstufe3ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10Planetenradstufe3ErgebnisItem, "NORROVIO_Druck_LP3")
        Me.L10Planetenradstufe3ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10Planetenradstufe3ErgebnisItem.TabIndex = 6
        Me.L10Planetenradstufe3ErgebnisItem.Text = "L<sub>10hpl3</sub>"
        '
        'WinkelstufenlagerungLabel
        '
        Me.WinkelstufenlagerungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WinkelstufenlagerungLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinkelstufenlagerungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.WinkelstufenlagerungLabel.Location = New System.Drawing.Point(3, 300)
        Me.WinkelstufenlagerungLabel.Name = "WinkelstufenlagerungLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelstufenlagerungLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelstufenlagerungLabel, Nothing)
        Me.WinkelstufenlagerungLabel.Size = New System.Drawing.Size(125, 18)
        Me.WinkelstufenlagerungLabel.TabIndex = 7
        Me.WinkelstufenlagerungLabel.Text = "Winkelstufenlagerung"
        '
        'L10WinkelantriebAErgebnisItem
        '
        Me.L10WinkelantriebAErgebnisItem.AutoSize = True
        Me.L10WinkelantriebAErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10WinkelantriebAErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10WinkelantriebAErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10WinkelantriebAErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.WinkelstufenLagerung
        Me.L10WinkelantriebAErgebnisItem.Location = New System.Drawing.Point(0, 323)
        Me.L10WinkelantriebAErgebnisItem.Name = "L10WinkelantriebAErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10WinkelantriebAErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10WinkelantriebAErgebnisItem, "NORROVIO_Druck_LAWA")
        Me.L10WinkelantriebAErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10WinkelantriebAErgebnisItem.TabIndex = 8
        Me.L10WinkelantriebAErgebnisItem.Text = "L<sub>10hAnA</sub>"
        '
        'L10WinkelantriebBErgebnisItem
        '
        Me.L10WinkelantriebBErgebnisItem.AutoSize = True
        Me.L10WinkelantriebBErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10WinkelantriebBErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10WinkelantriebBErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10WinkelantriebBErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.WinkelstufenLagerung
        Me.L10WinkelantriebBErgebnisItem.Location = New System.Drawing.Point(0, 348)
        Me.L10WinkelantriebBErgebnisItem.Name = "L10WinkelantriebBErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10WinkelantriebBErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10WinkelantriebBErgebnisItem, "NORROVIO_Druck_LBWA")
        Me.L10WinkelantriebBErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10WinkelantriebBErgebnisItem.TabIndex = 9
        Me.L10WinkelantriebBErgebnisItem.Text = "L<sub>10hAnB</sub>"
        '
        'L10WinkelabtriebAErgebnisItem
        '
        Me.L10WinkelabtriebAErgebnisItem.AutoSize = True
        Me.L10WinkelabtriebAErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10WinkelabtriebAErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10WinkelabtriebAErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10WinkelabtriebAErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.WinkelstufenLagerung
        Me.L10WinkelabtriebAErgebnisItem.Location = New System.Drawing.Point(0, 373)
        Me.L10WinkelabtriebAErgebnisItem.Name = "L10WinkelabtriebAErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10WinkelabtriebAErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10WinkelabtriebAErgebnisItem, "NORROVIO_Druck_LAWAB")
        Me.L10WinkelabtriebAErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10WinkelabtriebAErgebnisItem.TabIndex = 30
        Me.L10WinkelabtriebAErgebnisItem.Text = "L<sub>10hAbA</sub>"
        '
        'L10WinkelabtriebBErgebnisItem
        '
        Me.L10WinkelabtriebBErgebnisItem.AutoSize = True
        Me.L10WinkelabtriebBErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10WinkelabtriebBErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10WinkelabtriebBErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10WinkelabtriebBErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.WinkelstufenLagerung
        Me.L10WinkelabtriebBErgebnisItem.Location = New System.Drawing.Point(0, 398)
        Me.L10WinkelabtriebBErgebnisItem.Name = "L10WinkelabtriebBErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10WinkelabtriebBErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10WinkelabtriebBErgebnisItem, "NORROVIO_Druck_LBWAB")
        Me.L10WinkelabtriebBErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10WinkelabtriebBErgebnisItem.TabIndex = 12
        Me.L10WinkelabtriebBErgebnisItem.Text = "L<sub>10hAbB</sub>"
        '
        'PlanetenträgerlagerungLabel
        '
        Me.PlanetenträgerlagerungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PlanetenträgerlagerungLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlanetenträgerlagerungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.PlanetenträgerlagerungLabel.Location = New System.Drawing.Point(3, 424)
        Me.PlanetenträgerlagerungLabel.Name = "PlanetenträgerlagerungLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PlanetenträgerlagerungLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PlanetenträgerlagerungLabel, Nothing)
        Me.PlanetenträgerlagerungLabel.Size = New System.Drawing.Size(133, 18)
        Me.PlanetenträgerlagerungLabel.TabIndex = 13
        Me.PlanetenträgerlagerungLabel.Text = "Planetenträgerlagerung"
        '
        'L10PlanetenträgerErgebnisItem
        '
        Me.L10PlanetenträgerErgebnisItem.AutoSize = True
        Me.L10PlanetenträgerErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10PlanetenträgerErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10PlanetenträgerErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10PlanetenträgerErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Planetentraegerlagerung
        Me.L10PlanetenträgerErgebnisItem.Location = New System.Drawing.Point(0, 447)
        Me.L10PlanetenträgerErgebnisItem.Name = "L10PlanetenträgerErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10PlanetenträgerErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10PlanetenträgerErgebnisItem, "NORROVIO_Druck_L10HT")
        Me.L10PlanetenträgerErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10PlanetenträgerErgebnisItem.TabIndex = 14
        Me.L10PlanetenträgerErgebnisItem.Text = "L<sub>10hT</sub>"
        '
        'AntriebsritzellagerungLabel
        '
        Me.AntriebsritzellagerungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AntriebsritzellagerungLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AntriebsritzellagerungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AntriebsritzellagerungLabel.Location = New System.Drawing.Point(3, 473)
        Me.AntriebsritzellagerungLabel.Name = "AntriebsritzellagerungLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AntriebsritzellagerungLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AntriebsritzellagerungLabel, Nothing)
        Me.AntriebsritzellagerungLabel.Size = New System.Drawing.Size(126, 18)
        Me.AntriebsritzellagerungLabel.TabIndex = 15
        Me.AntriebsritzellagerungLabel.Text = "Antriebsritzellagerung"
        '
        'L10AntriebsritzelErgebnisItem
        '
        Me.L10AntriebsritzelErgebnisItem.AutoSize = True
        Me.L10AntriebsritzelErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L10AntriebsritzelErgebnisItem.BackColor = System.Drawing.Color.White
        Me.L10AntriebsritzelErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L10AntriebsritzelErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.AntriebsRitzelLagerung
        Me.L10AntriebsritzelErgebnisItem.Location = New System.Drawing.Point(0, 496)
        Me.L10AntriebsritzelErgebnisItem.Name = "L10AntriebsritzelErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.L10AntriebsritzelErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.L10AntriebsritzelErgebnisItem, "NORROVIO_Druck_L10HM")
        Me.L10AntriebsritzelErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.L10AntriebsritzelErgebnisItem.TabIndex = 21
        Me.L10AntriebsritzelErgebnisItem.Text = "L<sub>10hM</sub>"
        '
        'ZusatzinformationenLabel
        '
        Me.ZusatzinformationenLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ZusatzinformationenLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZusatzinformationenLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ZusatzinformationenLabel.Location = New System.Drawing.Point(3, 522)
        Me.ZusatzinformationenLabel.Name = "ZusatzinformationenLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZusatzinformationenLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZusatzinformationenLabel, Nothing)
        Me.ZusatzinformationenLabel.Size = New System.Drawing.Size(118, 18)
        Me.ZusatzinformationenLabel.TabIndex = 16
        Me.ZusatzinformationenLabel.Text = "Zusatzinformationen"
        '
        'MittleresDrehmoment1ErgebnisItem
        '
        Me.MittleresDrehmoment1ErgebnisItem.AutoSize = True
        Me.MittleresDrehmoment1ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MittleresDrehmoment1ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MittleresDrehmoment1ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MittleresDrehmoment1ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Zusatzinformationen
        Me.MittleresDrehmoment1ErgebnisItem.InfoButtonEnabled = False
        Me.MittleresDrehmoment1ErgebnisItem.Location = New System.Drawing.Point(0, 545)
        Me.MittleresDrehmoment1ErgebnisItem.Name = "MittleresDrehmoment1ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MittleresDrehmoment1ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MittleresDrehmoment1ErgebnisItem, "NORROVIO_Druck_MittleresDrehmoment1")
        Me.MittleresDrehmoment1ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.MittleresDrehmoment1ErgebnisItem.TabIndex = 22
        Me.MittleresDrehmoment1ErgebnisItem.Text = "T<sub>A,m1</sub>"
        '
        'MittleresDrehmoment2ErgebnisItem
        '
        Me.MittleresDrehmoment2ErgebnisItem.AutoSize = True
        Me.MittleresDrehmoment2ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MittleresDrehmoment2ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MittleresDrehmoment2ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MittleresDrehmoment2ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Zusatzinformationen
        Me.MittleresDrehmoment2ErgebnisItem.InfoButtonEnabled = False
        Me.MittleresDrehmoment2ErgebnisItem.Location = New System.Drawing.Point(0, 570)
        Me.MittleresDrehmoment2ErgebnisItem.Name = "MittleresDrehmoment2ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MittleresDrehmoment2ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MittleresDrehmoment2ErgebnisItem, "NORROVIO_Druck_MittleresDrehmoment2")
        Me.MittleresDrehmoment2ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.MittleresDrehmoment2ErgebnisItem.TabIndex = 23
        Me.MittleresDrehmoment2ErgebnisItem.Text = "T<sub>A,m2</sub>"
        '
        'MittleresAbtriebsdrehmoment33ErgebnisItem
        '
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.AutoSize = True
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Zusatzinformationen
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.InfoButtonEnabled = False
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.Location = New System.Drawing.Point(0, 595)
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.Name = "MittleresAbtriebsdrehmoment33ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MittleresAbtriebsdrehmoment33ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MittleresAbtriebsdrehmoment33ErgebnisItem, "NORROVIO_Druck_T2m33")
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.TabIndex = 24
        Me.MittleresAbtriebsdrehmoment33ErgebnisItem.Text = "T<sub>2,m33</sub>"
        '
        'MittleresAbtriebsdrehmoment3ErgebnisItem
        '
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.AutoSize = True
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Zusatzinformationen
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.InfoButtonEnabled = False
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.Location = New System.Drawing.Point(0, 620)
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.Name = "MittleresAbtriebsdrehmoment3ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MittleresAbtriebsdrehmoment3ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MittleresAbtriebsdrehmoment3ErgebnisItem, "NORROVIO_Druck_T2m3")
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.TabIndex = 25
        Me.MittleresAbtriebsdrehmoment3ErgebnisItem.Text = "T<sub>2,m3</sub>"
        '
        'DynamischeWellensicherheitLabel
        '
        Me.DynamischeWellensicherheitLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DynamischeWellensicherheitLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DynamischeWellensicherheitLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DynamischeWellensicherheitLabel.Location = New System.Drawing.Point(3, 721)
        Me.DynamischeWellensicherheitLabel.Name = "DynamischeWellensicherheitLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DynamischeWellensicherheitLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DynamischeWellensicherheitLabel, Nothing)
        Me.DynamischeWellensicherheitLabel.Size = New System.Drawing.Size(162, 18)
        Me.DynamischeWellensicherheitLabel.TabIndex = 14
        Me.DynamischeWellensicherheitLabel.Text = "Dynamische Wellensicherheit"
        '
        'DynamischeWellensicherheitSd1ErgebnisItem
        '
        Me.DynamischeWellensicherheitSd1ErgebnisItem.AutoSize = True
        Me.DynamischeWellensicherheitSd1ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DynamischeWellensicherheitSd1ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.DynamischeWellensicherheitSd1ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DynamischeWellensicherheitSd1ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit
        Me.DynamischeWellensicherheitSd1ErgebnisItem.Location = New System.Drawing.Point(0, 744)
        Me.DynamischeWellensicherheitSd1ErgebnisItem.Name = "DynamischeWellensicherheitSd1ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DynamischeWellensicherheitSd1ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DynamischeWellensicherheitSd1ErgebnisItem, "NORROVIO_Druck_DynWellenauslastung")
        Me.DynamischeWellensicherheitSd1ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.DynamischeWellensicherheitSd1ErgebnisItem.TabIndex = 27
        Me.DynamischeWellensicherheitSd1ErgebnisItem.Text = "A<sub>d1</sub>"
        '
        'DynamischeWellensicherheitSd2ErgebnisItem
        '
        Me.DynamischeWellensicherheitSd2ErgebnisItem.AutoSize = True
        Me.DynamischeWellensicherheitSd2ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DynamischeWellensicherheitSd2ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.DynamischeWellensicherheitSd2ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DynamischeWellensicherheitSd2ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit
        Me.DynamischeWellensicherheitSd2ErgebnisItem.Location = New System.Drawing.Point(0, 769)
        Me.DynamischeWellensicherheitSd2ErgebnisItem.Name = "DynamischeWellensicherheitSd2ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DynamischeWellensicherheitSd2ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DynamischeWellensicherheitSd2ErgebnisItem, "NORROVIO_Druck_DynWellenauslastung")
        Me.DynamischeWellensicherheitSd2ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.DynamischeWellensicherheitSd2ErgebnisItem.TabIndex = 26
        Me.DynamischeWellensicherheitSd2ErgebnisItem.Text = "A<sub>d2</sub>"
        '
        'DynamischeWellensicherheitSd3ErgebnisItem
        '
        Me.DynamischeWellensicherheitSd3ErgebnisItem.AutoSize = True
        Me.DynamischeWellensicherheitSd3ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DynamischeWellensicherheitSd3ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.DynamischeWellensicherheitSd3ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DynamischeWellensicherheitSd3ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit
        Me.DynamischeWellensicherheitSd3ErgebnisItem.Location = New System.Drawing.Point(0, 794)
        Me.DynamischeWellensicherheitSd3ErgebnisItem.Name = "DynamischeWellensicherheitSd3ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DynamischeWellensicherheitSd3ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DynamischeWellensicherheitSd3ErgebnisItem, "NORROVIO_Druck_DynWellenauslastung")
        Me.DynamischeWellensicherheitSd3ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.DynamischeWellensicherheitSd3ErgebnisItem.TabIndex = 28
        Me.DynamischeWellensicherheitSd3ErgebnisItem.Text = "A<sub>d3</sub>"
        '
        'StatischeWellensicherheitLabel
        '
        Me.StatischeWellensicherheitLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.StatischeWellensicherheitLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatischeWellensicherheitLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.StatischeWellensicherheitLabel.Location = New System.Drawing.Point(3, 820)
        Me.StatischeWellensicherheitLabel.Name = "StatischeWellensicherheitLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.StatischeWellensicherheitLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.StatischeWellensicherheitLabel, Nothing)
        Me.StatischeWellensicherheitLabel.Size = New System.Drawing.Size(146, 18)
        Me.StatischeWellensicherheitLabel.TabIndex = 17
        Me.StatischeWellensicherheitLabel.Text = "Statische Wellensicherheit"
        '
        'StatischeWellensicherheitSf1ErgebnisItem
        '
        Me.StatischeWellensicherheitSf1ErgebnisItem.AutoSize = True
        Me.StatischeWellensicherheitSf1ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StatischeWellensicherheitSf1ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.StatischeWellensicherheitSf1ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatischeWellensicherheitSf1ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.StatischeWellensicherheit
        Me.StatischeWellensicherheitSf1ErgebnisItem.Location = New System.Drawing.Point(0, 843)
        Me.StatischeWellensicherheitSf1ErgebnisItem.Name = "StatischeWellensicherheitSf1ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.StatischeWellensicherheitSf1ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.StatischeWellensicherheitSf1ErgebnisItem, "NORROVIO_Druck_StatWellenauslastung")
        Me.StatischeWellensicherheitSf1ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.StatischeWellensicherheitSf1ErgebnisItem.TabIndex = 29
        Me.StatischeWellensicherheitSf1ErgebnisItem.Text = "A<sub>f1</sub>"
        '
        'StatischeWellensicherheitSf2ErgebnisItem
        '
        Me.StatischeWellensicherheitSf2ErgebnisItem.AutoSize = True
        Me.StatischeWellensicherheitSf2ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StatischeWellensicherheitSf2ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.StatischeWellensicherheitSf2ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatischeWellensicherheitSf2ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.StatischeWellensicherheit
        Me.StatischeWellensicherheitSf2ErgebnisItem.Location = New System.Drawing.Point(0, 868)
        Me.StatischeWellensicherheitSf2ErgebnisItem.Name = "StatischeWellensicherheitSf2ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.StatischeWellensicherheitSf2ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.StatischeWellensicherheitSf2ErgebnisItem, "NORROVIO_Druck_StatWellenauslastung")
        Me.StatischeWellensicherheitSf2ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.StatischeWellensicherheitSf2ErgebnisItem.TabIndex = 31
        Me.StatischeWellensicherheitSf2ErgebnisItem.Text = "A<sub>f2</sub>"
        '
        'StatischeWellensicherheitSf3ErgebnisItem
        '
        Me.StatischeWellensicherheitSf3ErgebnisItem.AutoSize = True
        Me.StatischeWellensicherheitSf3ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StatischeWellensicherheitSf3ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.StatischeWellensicherheitSf3ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatischeWellensicherheitSf3ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.StatischeWellensicherheit
        Me.StatischeWellensicherheitSf3ErgebnisItem.Location = New System.Drawing.Point(0, 893)
        Me.StatischeWellensicherheitSf3ErgebnisItem.Name = "StatischeWellensicherheitSf3ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.StatischeWellensicherheitSf3ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.StatischeWellensicherheitSf3ErgebnisItem, "NORROVIO_Druck_StatWellenauslastung")
        Me.StatischeWellensicherheitSf3ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.StatischeWellensicherheitSf3ErgebnisItem.TabIndex = 32
        Me.StatischeWellensicherheitSf3ErgebnisItem.Text = "A<sub>f3</sub>"
        '
        'ThermikLabel
        '
        Me.ThermikLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ThermikLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThermikLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ThermikLabel.Location = New System.Drawing.Point(3, 993)
        Me.ThermikLabel.Name = "ThermikLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ThermikLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ThermikLabel, Nothing)
        Me.ThermikLabel.Size = New System.Drawing.Size(50, 18)
        Me.ThermikLabel.TabIndex = 18
        Me.ThermikLabel.Text = "Thermik"
        '
        'ErwarteteGetriebetemperaturErgebnisItem
        '
        Me.ErwarteteGetriebetemperaturErgebnisItem.AutoSize = True
        Me.ErwarteteGetriebetemperaturErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ErwarteteGetriebetemperaturErgebnisItem.BackColor = System.Drawing.Color.White
        Me.ErwarteteGetriebetemperaturErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErwarteteGetriebetemperaturErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Thermik
        Me.ErwarteteGetriebetemperaturErgebnisItem.InfoButtonEnabled = False
        Me.ErwarteteGetriebetemperaturErgebnisItem.Location = New System.Drawing.Point(0, 1016)
        Me.ErwarteteGetriebetemperaturErgebnisItem.Name = "ErwarteteGetriebetemperaturErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ErwarteteGetriebetemperaturErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ErwarteteGetriebetemperaturErgebnisItem, "norrovioErwarteteGT")
        Me.ErwarteteGetriebetemperaturErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.ErwarteteGetriebetemperaturErgebnisItem.TabIndex = 11
        Me.ErwarteteGetriebetemperaturErgebnisItem.Text = "ϑ<sub>G</sub>"
        '
        'Schmierstoffgebrauchsdauer1ErgebnisItem
        '
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.AutoSize = True
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Thermik
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.InfoButtonEnabled = False
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.Location = New System.Drawing.Point(0, 1041)
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.Name = "Schmierstoffgebrauchsdauer1ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schmierstoffgebrauchsdauer1ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schmierstoffgebrauchsdauer1ErgebnisItem, "norrovio_LhoilG1")
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.TabIndex = 34
        Me.Schmierstoffgebrauchsdauer1ErgebnisItem.Text = "L<sub>h, oil min</sub>"
        '
        'Schmierstoffgebrauchsdauer2ErgebnisItem
        '
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.AutoSize = True
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Thermik
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.InfoButtonEnabled = False
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.Location = New System.Drawing.Point(0, 1066)
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.Name = "Schmierstoffgebrauchsdauer2ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schmierstoffgebrauchsdauer2ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schmierstoffgebrauchsdauer2ErgebnisItem, "norrovio_LhoilG2")
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.TabIndex = 35
        Me.Schmierstoffgebrauchsdauer2ErgebnisItem.Text = "L<sub>h, oil max</sub>"
        '
        'MotorLabel
        '
        Me.MotorLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MotorLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.MotorLabel.Location = New System.Drawing.Point(3, 1092)
        Me.MotorLabel.Name = "MotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorLabel, Nothing)
        Me.MotorLabel.Size = New System.Drawing.Size(40, 18)
        Me.MotorLabel.TabIndex = 20
        Me.MotorLabel.Text = "Motor"
        '
        'ZyklischeThermischeAuslastungErgebnisItem
        '
        Me.ZyklischeThermischeAuslastungErgebnisItem.AutoSize = True
        Me.ZyklischeThermischeAuslastungErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ZyklischeThermischeAuslastungErgebnisItem.BackColor = System.Drawing.Color.White
        Me.ZyklischeThermischeAuslastungErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZyklischeThermischeAuslastungErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Motor
        Me.ZyklischeThermischeAuslastungErgebnisItem.InfoButtonEnabled = False
        Me.ZyklischeThermischeAuslastungErgebnisItem.Location = New System.Drawing.Point(0, 1115)
        Me.ZyklischeThermischeAuslastungErgebnisItem.Name = "ZyklischeThermischeAuslastungErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZyklischeThermischeAuslastungErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZyklischeThermischeAuslastungErgebnisItem, "norrovio_ZyklischeThermischeAuslastung")
        Me.ZyklischeThermischeAuslastungErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.ZyklischeThermischeAuslastungErgebnisItem.TabIndex = 33
        Me.ZyklischeThermischeAuslastungErgebnisItem.Text = "I2t"
        '
        'RitzelLabel
        '
        Me.RitzelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RitzelLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RitzelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.RitzelLabel.Location = New System.Drawing.Point(3, 1141)
        Me.RitzelLabel.Name = "RitzelLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelLabel, Nothing)
        Me.RitzelLabel.Size = New System.Drawing.Size(36, 18)
        Me.RitzelLabel.TabIndex = 19
        Me.RitzelLabel.Text = "Ritzel"
        '
        'RitzelSicherheitRitzelErgebnisItem
        '
        Me.RitzelSicherheitRitzelErgebnisItem.AutoSize = True
        Me.RitzelSicherheitRitzelErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RitzelSicherheitRitzelErgebnisItem.BackColor = System.Drawing.Color.White
        Me.RitzelSicherheitRitzelErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RitzelSicherheitRitzelErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Ritzel
        Me.RitzelSicherheitRitzelErgebnisItem.InfoButtonEnabled = False
        Me.RitzelSicherheitRitzelErgebnisItem.Location = New System.Drawing.Point(0, 1164)
        Me.RitzelSicherheitRitzelErgebnisItem.Name = "RitzelSicherheitRitzelErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelSicherheitRitzelErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelSicherheitRitzelErgebnisItem, "norrovio_Ritzel_Experte_SicherheitRitzel")
        Me.RitzelSicherheitRitzelErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.RitzelSicherheitRitzelErgebnisItem.TabIndex = 36
        Me.RitzelSicherheitRitzelErgebnisItem.Text = "S<sub>r</sub>"
        '
        'RitzelSicherheitSchnittstelleErgebnisItem
        '
        Me.RitzelSicherheitSchnittstelleErgebnisItem.AutoSize = True
        Me.RitzelSicherheitSchnittstelleErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RitzelSicherheitSchnittstelleErgebnisItem.BackColor = System.Drawing.Color.White
        Me.RitzelSicherheitSchnittstelleErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RitzelSicherheitSchnittstelleErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Ritzel
        Me.RitzelSicherheitSchnittstelleErgebnisItem.InfoButtonEnabled = False
        Me.RitzelSicherheitSchnittstelleErgebnisItem.Location = New System.Drawing.Point(0, 1189)
        Me.RitzelSicherheitSchnittstelleErgebnisItem.Name = "RitzelSicherheitSchnittstelleErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelSicherheitSchnittstelleErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelSicherheitSchnittstelleErgebnisItem, "norrovio_Ritzel_Experte_SicherheitSchnittstelle")
        Me.RitzelSicherheitSchnittstelleErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.RitzelSicherheitSchnittstelleErgebnisItem.TabIndex = 37
        Me.RitzelSicherheitSchnittstelleErgebnisItem.Text = "S<sub>s</sub>"
        '
        'VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem
        '
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.AutoSize = True
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.BackColor = System.Drawing.Color.White
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Verzahnung
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.InfoButtonEnabled = False
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.Location = New System.Drawing.Point(0, 101)
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.Name = "VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem, "NORROVIO_Lebensdauer_Winkelstufe")
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.TabIndex = 41
        Me.VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.Text = "L<sub>WI</sub>"
        '
        'VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem
        '
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.AutoSize = True
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.BackColor = System.Drawing.Color.White
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Verzahnung
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.InfoButtonEnabled = False
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.Location = New System.Drawing.Point(0, 26)
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.Name = "VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem, "NORROVIO_Lebensdauer_Planetenstufe1")
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.TabIndex = 40
        Me.VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.Text = "L<sub>PS1</sub>"
        '
        'MittleresAbtriebsdrehmoment7ErgebnisItem
        '
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.AutoSize = True
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Zusatzinformationen
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.InfoButtonEnabled = False
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.Location = New System.Drawing.Point(0, 645)
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.Name = "MittleresAbtriebsdrehmoment7ErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MittleresAbtriebsdrehmoment7ErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MittleresAbtriebsdrehmoment7ErgebnisItem, "NORROVIO_Druck_T2m7")
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.TabIndex = 44
        Me.MittleresAbtriebsdrehmoment7ErgebnisItem.Text = "T<sub>2,m7</sub>"
        '
        'LastwechselProZyklusExpertenErgebnisItem
        '
        Me.LastwechselProZyklusExpertenErgebnisItem.AutoSize = True
        Me.LastwechselProZyklusExpertenErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LastwechselProZyklusExpertenErgebnisItem.BackColor = System.Drawing.Color.White
        Me.LastwechselProZyklusExpertenErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastwechselProZyklusExpertenErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Zusatzinformationen
        Me.LastwechselProZyklusExpertenErgebnisItem.InfoButtonEnabled = False
        Me.LastwechselProZyklusExpertenErgebnisItem.Location = New System.Drawing.Point(0, 670)
        Me.LastwechselProZyklusExpertenErgebnisItem.Name = "LastwechselProZyklusExpertenErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LastwechselProZyklusExpertenErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LastwechselProZyklusExpertenErgebnisItem, "NORROVIO_Duck_LWZ")
        Me.LastwechselProZyklusExpertenErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.LastwechselProZyklusExpertenErgebnisItem.TabIndex = 45
        Me.LastwechselProZyklusExpertenErgebnisItem.Text = "LWZ"
        '
        'UebertragungsElementeRadLabel
        '
        Me.UebertragungsElementeRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.UebertragungsElementeRadLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UebertragungsElementeRadLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.UebertragungsElementeRadLabel.Location = New System.Drawing.Point(3, 919)
        Me.UebertragungsElementeRadLabel.Name = "UebertragungsElementeRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebertragungsElementeRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebertragungsElementeRadLabel, Nothing)
        Me.UebertragungsElementeRadLabel.Size = New System.Drawing.Size(129, 18)
        Me.UebertragungsElementeRadLabel.TabIndex = 46
        Me.UebertragungsElementeRadLabel.Text = "Übertragungselemente"
        '
        'AuslastungSpannsystemExpertenErgebnisItem
        '
        Me.AuslastungSpannsystemExpertenErgebnisItem.AutoSize = True
        Me.AuslastungSpannsystemExpertenErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AuslastungSpannsystemExpertenErgebnisItem.BackColor = System.Drawing.Color.White
        Me.AuslastungSpannsystemExpertenErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AuslastungSpannsystemExpertenErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Uebertragungselemente
        Me.AuslastungSpannsystemExpertenErgebnisItem.InfoButtonEnabled = False
        Me.AuslastungSpannsystemExpertenErgebnisItem.Location = New System.Drawing.Point(0, 942)
        Me.AuslastungSpannsystemExpertenErgebnisItem.Name = "AuslastungSpannsystemExpertenErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AuslastungSpannsystemExpertenErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AuslastungSpannsystemExpertenErgebnisItem, "NORROVIO_Druck_AuslastungSpannsystem")
        Me.AuslastungSpannsystemExpertenErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.AuslastungSpannsystemExpertenErgebnisItem.TabIndex = 47
        Me.AuslastungSpannsystemExpertenErgebnisItem.Text = "A<sub>SP</sub>"
        '
        'AuslastungInnereKomponentenExpertenErgebnisItem
        '
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.AutoSize = True
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.BackColor = System.Drawing.Color.White
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Uebertragungselemente
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.InfoButtonEnabled = False
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.Location = New System.Drawing.Point(0, 967)
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.Name = "AuslastungInnereKomponentenExpertenErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AuslastungInnereKomponentenExpertenErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AuslastungInnereKomponentenExpertenErgebnisItem, "NORROVIO_Druck_AuslastungInnereKomponenten")
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.TabIndex = 48
        Me.AuslastungInnereKomponentenExpertenErgebnisItem.Text = "A<sub>IK</sub>"
        '
        'EigenfrequenzExpertenErgebnisItem
        '
        Me.EigenfrequenzExpertenErgebnisItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EigenfrequenzExpertenErgebnisItem.AutoSize = True
        Me.EigenfrequenzExpertenErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.EigenfrequenzExpertenErgebnisItem.BackColor = System.Drawing.Color.White
        Me.EigenfrequenzExpertenErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Zusatzinformationen
        Me.EigenfrequenzExpertenErgebnisItem.InfoButtonEnabled = False
        Me.EigenfrequenzExpertenErgebnisItem.Location = New System.Drawing.Point(0, 695)
        Me.EigenfrequenzExpertenErgebnisItem.Name = "EigenfrequenzExpertenErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.EigenfrequenzExpertenErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.EigenfrequenzExpertenErgebnisItem, "NORROVIO_Duck_Eigenfrequenz")
        Me.EigenfrequenzExpertenErgebnisItem.Size = New System.Drawing.Size(201, 21)
        Me.EigenfrequenzExpertenErgebnisItem.TabIndex = 49
        Me.EigenfrequenzExpertenErgebnisItem.Text = "f0"
        '
        'RadScrollablePanel1
        '
        Me.RadScrollablePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadScrollablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.RadScrollablePanel1.Name = "RadScrollablePanel1"
        '
        'RadScrollablePanel1.PanelContainer
        '
        Me.RadScrollablePanel1.PanelContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.RadScrollablePanel1.PanelContainer.Size = New System.Drawing.Size(201, 898)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadScrollablePanel1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadScrollablePanel1, Nothing)
        Me.RadScrollablePanel1.Size = New System.Drawing.Size(220, 900)
        Me.RadScrollablePanel1.TabIndex = 1
        '
        'ExpertenErgebnisse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.RadScrollablePanel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ExpertenErgebnisse"
        Me.Size = New System.Drawing.Size(220, 900)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.VerzahnungRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbtriebswellenlagerungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlanetenradlagerungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinkelstufenlagerungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlanetenträgerlagerungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AntriebsritzellagerungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZusatzinformationenLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DynamischeWellensicherheitLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatischeWellensicherheitLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThermikLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RitzelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebertragungsElementeRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadScrollablePanel1.PanelContainer.ResumeLayout(False)
        Me.RadScrollablePanel1.PanelContainer.PerformLayout()
        CType(Me.RadScrollablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadScrollablePanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AbtriebswellenlagerungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents L10AbtriebswelleAErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents L10AbtriebswelleBErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents L10Planetenradstufe1ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents L10Planetenradstufe2ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents L10Planetenradstufe3ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents WinkelstufenlagerungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents L10WinkelantriebAErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents L10WinkelantriebBErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents PlanetenradlagerungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents ErwarteteGetriebetemperaturErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents L10WinkelabtriebBErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents L10PlanetenträgerErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents PlanetenträgerlagerungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DynamischeWellensicherheitSd1ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents DynamischeWellensicherheitLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AntriebsritzellagerungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZusatzinformationenLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents StatischeWellensicherheitLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ThermikLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RitzelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents L10AntriebsritzelErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents MittleresDrehmoment1ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents MittleresDrehmoment2ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents MittleresAbtriebsdrehmoment33ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents MittleresAbtriebsdrehmoment3ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents DynamischeWellensicherheitSd2ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents Schmierstoffgebrauchsdauer2ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents Schmierstoffgebrauchsdauer1ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents StatischeWellensicherheitSf3ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents StatischeWellensicherheitSf2ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents L10WinkelabtriebAErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents DynamischeWellensicherheitSd3ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents StatischeWellensicherheitSf1ErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents ZyklischeThermischeAuslastungErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents RitzelSicherheitRitzelErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents RitzelSicherheitSchnittstelleErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents RadScrollablePanel1 As Telerik.WinControls.UI.RadScrollablePanel
    Friend WithEvents VerzahnungRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem As NORROVIO.UI.Controls.ExpertenErgebnisItem
    Friend WithEvents MittleresAbtriebsdrehmoment7ErgebnisItem As ExpertenErgebnisItem
    Friend WithEvents LastwechselProZyklusExpertenErgebnisItem As ExpertenErgebnisItem
    Friend WithEvents UebertragungsElementeRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungSpannsystemExpertenErgebnisItem As ExpertenErgebnisItem
    Friend WithEvents AuslastungInnereKomponentenExpertenErgebnisItem As ExpertenErgebnisItem
    Friend WithEvents EigenfrequenzExpertenErgebnisItem As ExpertenErgebnisItem
End Class
End Namespace
