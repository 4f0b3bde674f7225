Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ergebnisse
    Inherits NORROVIO.UI.Common.NorrovioControl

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
        Me.TableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DynamikFaktorErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.ApplikationLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GesamtzeitErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.ZykluszeitErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.EinschaltdauerErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MaxDrehmomentErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MidDrehzahlErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MaxDrehzahlErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MidApplikationsDrehmomentErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.RitzelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.RitzelMaxVorschubskraftErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.GetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.MaxAbtriebsdrehmomentErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MidAbtriebsdrehmomentErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MaxAbtriebsdrehzahlErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MidAbtriebsdrehzahlErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MaxRadialkraftErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MidRadialkfraftErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MaxAxialkraftErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MidAxialkraftErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.GetriebeLebensdauerErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.AuslastungsgradZyklusmomentErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.LagerSicherheitErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.DynamischeWellensicherheitErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.StatischeWellensicherheitErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.SicherheitPassfederErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.ThermischeAuslastungErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MotorLabel = New Telerik.WinControls.UI.RadLabel()
        Me.MaxAntriebsdrehzahlErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MidMotorAntriebsdrehmomentErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.MidAntriebsdrehzahlErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.LambdaErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.ScreenTipExtender = New ScreenTipExtender(Me.components)
        Me.ScrollablePanel = New Telerik.WinControls.UI.RadScrollablePanel()
        Me.TableLayoutPanel.SuspendLayout()
        CType(Me.ApplikationLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RitzelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScrollablePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollablePanel.PanelContainer.SuspendLayout()
        Me.ScrollablePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.AutoSize = True
        Me.TableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel.ColumnCount = 1
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.Controls.Add(Me.DynamikFaktorErgebnisItem, 0, 26)
        Me.TableLayoutPanel.Controls.Add(Me.ApplikationLabel, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.GesamtzeitErgebnisItem, 0, 1)
        Me.TableLayoutPanel.Controls.Add(Me.ZykluszeitErgebnisItem, 0, 2)
        Me.TableLayoutPanel.Controls.Add(Me.EinschaltdauerErgebnisItem, 0, 3)
        Me.TableLayoutPanel.Controls.Add(Me.MaxDrehmomentErgebnisItem, 0, 4)
        Me.TableLayoutPanel.Controls.Add(Me.MidDrehzahlErgebnisItem, 0, 7)
        Me.TableLayoutPanel.Controls.Add(Me.MaxDrehzahlErgebnisItem, 0, 6)
        Me.TableLayoutPanel.Controls.Add(Me.MidApplikationsDrehmomentErgebnisItem, 0, 5)
        Me.TableLayoutPanel.Controls.Add(Me.RitzelLabel, 0, 8)
        Me.TableLayoutPanel.Controls.Add(Me.RitzelMaxVorschubskraftErgebnisItem, 0, 9)
        Me.TableLayoutPanel.Controls.Add(Me.GetriebeLabel, 0, 10)
        Me.TableLayoutPanel.Controls.Add(Me.MaxAbtriebsdrehmomentErgebnisItem, 0, 11)
        Me.TableLayoutPanel.Controls.Add(Me.MidAbtriebsdrehmomentErgebnisItem, 0, 12)
        Me.TableLayoutPanel.Controls.Add(Me.MaxAbtriebsdrehzahlErgebnisItem, 0, 13)
        Me.TableLayoutPanel.Controls.Add(Me.MidAbtriebsdrehzahlErgebnisItem, 0, 14)
        Me.TableLayoutPanel.Controls.Add(Me.MaxRadialkraftErgebnisItem, 0, 15)
        Me.TableLayoutPanel.Controls.Add(Me.MidRadialkfraftErgebnisItem, 0, 16)
        Me.TableLayoutPanel.Controls.Add(Me.MaxAxialkraftErgebnisItem, 0, 17)
        Me.TableLayoutPanel.Controls.Add(Me.MidAxialkraftErgebnisItem, 0, 18)
        Me.TableLayoutPanel.Controls.Add(Me.GetriebeLebensdauerErgebnisItem, 0, 19)
        Me.TableLayoutPanel.Controls.Add(Me.AuslastungsgradZyklusmomentErgebnisItem, 0, 20)
        Me.TableLayoutPanel.Controls.Add(Me.LagerSicherheitErgebnisItem, 0, 21)
        Me.TableLayoutPanel.Controls.Add(Me.DynamischeWellensicherheitErgebnisItem, 0, 22)
        Me.TableLayoutPanel.Controls.Add(Me.StatischeWellensicherheitErgebnisItem, 0, 23)
        Me.TableLayoutPanel.Controls.Add(Me.SicherheitPassfederErgebnisItem, 0, 24)
        Me.TableLayoutPanel.Controls.Add(Me.ThermischeAuslastungErgebnisItem, 0, 25)
        Me.TableLayoutPanel.Controls.Add(Me.MotorLabel, 0, 27)
        Me.TableLayoutPanel.Controls.Add(Me.MaxAntriebsdrehzahlErgebnisItem, 0, 30)
        Me.TableLayoutPanel.Controls.Add(Me.MaxMotorAbtriebsdrehmomentErgebnisItem, 0, 28)
        Me.TableLayoutPanel.Controls.Add(Me.MidMotorAntriebsdrehmomentErgebnisItem, 0, 29)
        Me.TableLayoutPanel.Controls.Add(Me.MidAntriebsdrehzahlErgebnisItem, 0, 31)
        Me.TableLayoutPanel.Controls.Add(Me.LambdaErgebnisItem, 0, 32)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 33
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.Size = New System.Drawing.Size(181, 821)
        Me.TableLayoutPanel.TabIndex = 0
        '
        'DynamikFaktorErgebnisItem
        '
        Me.DynamikFaktorErgebnisItem.AutoSize = True
        Me.DynamikFaktorErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DynamikFaktorErgebnisItem.BackColor = System.Drawing.Color.White
        Me.DynamikFaktorErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DynamikFaktorErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.DynamikFaktorErgebnisItem.Location = New System.Drawing.Point(0, 649)
        Me.DynamikFaktorErgebnisItem.Name = "DynamikFaktorErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DynamikFaktorErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DynamikFaktorErgebnisItem, "NORROVIO_Druck_Dynamikfaktor")
        Me.DynamikFaktorErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.DynamikFaktorErgebnisItem.TabIndex = 34
        Me.DynamikFaktorErgebnisItem.Text = "f<sub>dyn</sub>"
        '
        'ApplikationLabel
        '
        Me.ApplikationLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ApplikationLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplikationLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ApplikationLabel.Location = New System.Drawing.Point(3, 3)
        Me.ApplikationLabel.Name = "ApplikationLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ApplikationLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ApplikationLabel, Nothing)
        Me.ApplikationLabel.Size = New System.Drawing.Size(68, 18)
        Me.ApplikationLabel.TabIndex = 2
        Me.ApplikationLabel.Text = "Applikation"
        '
        'GesamtzeitErgebnisItem
        '
        Me.GesamtzeitErgebnisItem.AutoSize = True
        Me.GesamtzeitErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GesamtzeitErgebnisItem.BackColor = System.Drawing.Color.White
        Me.GesamtzeitErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GesamtzeitErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation
        Me.GesamtzeitErgebnisItem.Location = New System.Drawing.Point(0, 26)
        Me.GesamtzeitErgebnisItem.Name = "GesamtzeitErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GesamtzeitErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GesamtzeitErgebnisItem, "NORROVIO_Druck_Gesamtzeit")
        Me.GesamtzeitErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.GesamtzeitErgebnisItem.TabIndex = 3
        Me.GesamtzeitErgebnisItem.Text = "t<sub>G</sub>"
        '
        'ZykluszeitErgebnisItem
        '
        Me.ZykluszeitErgebnisItem.AutoSize = True
        Me.ZykluszeitErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ZykluszeitErgebnisItem.BackColor = System.Drawing.Color.White
        Me.ZykluszeitErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZykluszeitErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation
        Me.ZykluszeitErgebnisItem.Location = New System.Drawing.Point(0, 51)
        Me.ZykluszeitErgebnisItem.Name = "ZykluszeitErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZykluszeitErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZykluszeitErgebnisItem, "NORROVIO_Druck_Zykluszeit")
        Me.ZykluszeitErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.ZykluszeitErgebnisItem.TabIndex = 4
        Me.ZykluszeitErgebnisItem.Text = "t<sub>cyc</sub>"
        '
        'EinschaltdauerErgebnisItem
        '
        Me.EinschaltdauerErgebnisItem.AutoSize = True
        Me.EinschaltdauerErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.EinschaltdauerErgebnisItem.BackColor = System.Drawing.Color.White
        Me.EinschaltdauerErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EinschaltdauerErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation
        Me.EinschaltdauerErgebnisItem.Location = New System.Drawing.Point(0, 76)
        Me.EinschaltdauerErgebnisItem.Name = "EinschaltdauerErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.EinschaltdauerErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.EinschaltdauerErgebnisItem, "NORROVIO_Druck_Einschaltdauer")
        Me.EinschaltdauerErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.EinschaltdauerErgebnisItem.TabIndex = 5
        Me.EinschaltdauerErgebnisItem.Text = "ED"
        '
        'MaxDrehmomentErgebnisItem
        '
        Me.MaxDrehmomentErgebnisItem.AutoSize = True
        Me.MaxDrehmomentErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaxDrehmomentErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MaxDrehmomentErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaxDrehmomentErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation
        Me.MaxDrehmomentErgebnisItem.Location = New System.Drawing.Point(0, 101)
        Me.MaxDrehmomentErgebnisItem.Name = "MaxDrehmomentErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaxDrehmomentErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaxDrehmomentErgebnisItem, "NORROVIO_Druck_MaxApplikationsdrehmoment")
        Me.MaxDrehmomentErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MaxDrehmomentErgebnisItem.TabIndex = 8
        Me.MaxDrehmomentErgebnisItem.Text = "T<sub>A,max</sub>"
        '
        'MidDrehzahlErgebnisItem
        '
        Me.MidDrehzahlErgebnisItem.AutoSize = True
        Me.MidDrehzahlErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MidDrehzahlErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MidDrehzahlErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MidDrehzahlErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation
        Me.MidDrehzahlErgebnisItem.Location = New System.Drawing.Point(0, 176)
        Me.MidDrehzahlErgebnisItem.Name = "MidDrehzahlErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MidDrehzahlErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MidDrehzahlErgebnisItem, "NORROVIO_Druck_MittlereDrehzahl")
        Me.MidDrehzahlErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MidDrehzahlErgebnisItem.TabIndex = 7
        Me.MidDrehzahlErgebnisItem.Text = "n<sub>A,m</sub>"
        '
        'MaxDrehzahlErgebnisItem
        '
        Me.MaxDrehzahlErgebnisItem.AutoSize = True
        Me.MaxDrehzahlErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaxDrehzahlErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MaxDrehzahlErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaxDrehzahlErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation
        Me.MaxDrehzahlErgebnisItem.Location = New System.Drawing.Point(0, 151)
        Me.MaxDrehzahlErgebnisItem.Name = "MaxDrehzahlErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaxDrehzahlErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaxDrehzahlErgebnisItem, "norrovio_lblMaxDrehzahl")
        Me.MaxDrehzahlErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MaxDrehzahlErgebnisItem.TabIndex = 6
        Me.MaxDrehzahlErgebnisItem.Text = "n<sub>A,max</sub>"
        '
        'MidApplikationsDrehmomentErgebnisItem
        '
        Me.MidApplikationsDrehmomentErgebnisItem.AutoSize = True
        Me.MidApplikationsDrehmomentErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MidApplikationsDrehmomentErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MidApplikationsDrehmomentErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MidApplikationsDrehmomentErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation
        Me.MidApplikationsDrehmomentErgebnisItem.Location = New System.Drawing.Point(0, 126)
        Me.MidApplikationsDrehmomentErgebnisItem.Name = "MidApplikationsDrehmomentErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MidApplikationsDrehmomentErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MidApplikationsDrehmomentErgebnisItem, "NORROVIO_Druck_MittleresApplikationsDrehmoment")
        Me.MidApplikationsDrehmomentErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MidApplikationsDrehmomentErgebnisItem.TabIndex = 9
        Me.MidApplikationsDrehmomentErgebnisItem.Text = "T<sub>A,m</sub>"
        '
        'RitzelLabel
        '
        Me.RitzelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RitzelLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RitzelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.RitzelLabel.Location = New System.Drawing.Point(3, 202)
        Me.RitzelLabel.Name = "RitzelLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelLabel, Nothing)
        Me.RitzelLabel.Size = New System.Drawing.Size(36, 18)
        Me.RitzelLabel.TabIndex = 10
        Me.RitzelLabel.Text = "Ritzel"
        '
        'RitzelMaxVorschubskraftErgebnisItem
        '
        Me.RitzelMaxVorschubskraftErgebnisItem.AutoSize = True
        Me.RitzelMaxVorschubskraftErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RitzelMaxVorschubskraftErgebnisItem.BackColor = System.Drawing.Color.White
        Me.RitzelMaxVorschubskraftErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RitzelMaxVorschubskraftErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Ritzel
        Me.RitzelMaxVorschubskraftErgebnisItem.Location = New System.Drawing.Point(0, 225)
        Me.RitzelMaxVorschubskraftErgebnisItem.Name = "RitzelMaxVorschubskraftErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelMaxVorschubskraftErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelMaxVorschubskraftErgebnisItem, "Ritzel_MaxVorschubkraft")
        Me.RitzelMaxVorschubskraftErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.RitzelMaxVorschubskraftErgebnisItem.TabIndex = 12
        Me.RitzelMaxVorschubskraftErgebnisItem.Text = "F<sub>v,max</sub>"
        '
        'GetriebeLabel
        '
        Me.GetriebeLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.GetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetriebeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.GetriebeLabel.Location = New System.Drawing.Point(3, 251)
        Me.GetriebeLabel.Name = "GetriebeLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeLabel, Nothing)
        Me.GetriebeLabel.Size = New System.Drawing.Size(52, 18)
        Me.GetriebeLabel.TabIndex = 11
        Me.GetriebeLabel.Text = "Getriebe"
        '
        'MaxAbtriebsdrehmomentErgebnisItem
        '
        Me.MaxAbtriebsdrehmomentErgebnisItem.AutoSize = True
        Me.MaxAbtriebsdrehmomentErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaxAbtriebsdrehmomentErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MaxAbtriebsdrehmomentErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaxAbtriebsdrehmomentErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.MaxAbtriebsdrehmomentErgebnisItem.Location = New System.Drawing.Point(0, 274)
        Me.MaxAbtriebsdrehmomentErgebnisItem.Name = "MaxAbtriebsdrehmomentErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaxAbtriebsdrehmomentErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaxAbtriebsdrehmomentErgebnisItem, "NORROVIO_Druck_MaxAbtriebsDrehMoment")
        Me.MaxAbtriebsdrehmomentErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MaxAbtriebsdrehmomentErgebnisItem.TabIndex = 15
        Me.MaxAbtriebsdrehmomentErgebnisItem.Text = "T<sub>2,max</sub>"
        '
        'MidAbtriebsdrehmomentErgebnisItem
        '
        Me.MidAbtriebsdrehmomentErgebnisItem.AutoSize = True
        Me.MidAbtriebsdrehmomentErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MidAbtriebsdrehmomentErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MidAbtriebsdrehmomentErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MidAbtriebsdrehmomentErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.MidAbtriebsdrehmomentErgebnisItem.Location = New System.Drawing.Point(0, 299)
        Me.MidAbtriebsdrehmomentErgebnisItem.Name = "MidAbtriebsdrehmomentErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MidAbtriebsdrehmomentErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MidAbtriebsdrehmomentErgebnisItem, "NORROVIO_Druck_GewichtetesMittleresAbtriebsDrehMoment")
        Me.MidAbtriebsdrehmomentErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MidAbtriebsdrehmomentErgebnisItem.TabIndex = 16
        Me.MidAbtriebsdrehmomentErgebnisItem.Text = "T<sub>2,rmc</sub>"
        '
        'MaxAbtriebsdrehzahlErgebnisItem
        '
        Me.MaxAbtriebsdrehzahlErgebnisItem.AutoSize = True
        Me.MaxAbtriebsdrehzahlErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaxAbtriebsdrehzahlErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MaxAbtriebsdrehzahlErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaxAbtriebsdrehzahlErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.MaxAbtriebsdrehzahlErgebnisItem.Location = New System.Drawing.Point(0, 324)
        Me.MaxAbtriebsdrehzahlErgebnisItem.Name = "MaxAbtriebsdrehzahlErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaxAbtriebsdrehzahlErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaxAbtriebsdrehzahlErgebnisItem, "NORROVIO_Druck_MaximaleAbtriebsdrehzahl")
        Me.MaxAbtriebsdrehzahlErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MaxAbtriebsdrehzahlErgebnisItem.TabIndex = 13
        Me.MaxAbtriebsdrehzahlErgebnisItem.Text = "n<sub>2,max</sub>"
        '
        'MidAbtriebsdrehzahlErgebnisItem
        '
        Me.MidAbtriebsdrehzahlErgebnisItem.AutoSize = True
        Me.MidAbtriebsdrehzahlErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MidAbtriebsdrehzahlErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MidAbtriebsdrehzahlErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MidAbtriebsdrehzahlErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.MidAbtriebsdrehzahlErgebnisItem.Location = New System.Drawing.Point(0, 349)
        Me.MidAbtriebsdrehzahlErgebnisItem.Name = "MidAbtriebsdrehzahlErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MidAbtriebsdrehzahlErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MidAbtriebsdrehzahlErgebnisItem, "NORROVIO_Druck_MittlereAbtriebsdrehzahl")
        Me.MidAbtriebsdrehzahlErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MidAbtriebsdrehzahlErgebnisItem.TabIndex = 14
        Me.MidAbtriebsdrehzahlErgebnisItem.Text = "n<sub>2,m</sub>"
        '
        'MaxRadialkraftErgebnisItem
        '
        Me.MaxRadialkraftErgebnisItem.AutoSize = True
        Me.MaxRadialkraftErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaxRadialkraftErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MaxRadialkraftErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaxRadialkraftErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.MaxRadialkraftErgebnisItem.Location = New System.Drawing.Point(0, 374)
        Me.MaxRadialkraftErgebnisItem.Name = "MaxRadialkraftErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaxRadialkraftErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaxRadialkraftErgebnisItem, "NORROVIO_Druck_MaxRadialkraft")
        Me.MaxRadialkraftErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MaxRadialkraftErgebnisItem.TabIndex = 17
        Me.MaxRadialkraftErgebnisItem.Text = "F<sub>R,max</sub>"
        '
        'MidRadialkfraftErgebnisItem
        '
        Me.MidRadialkfraftErgebnisItem.AutoSize = True
        Me.MidRadialkfraftErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MidRadialkfraftErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MidRadialkfraftErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MidRadialkfraftErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.MidRadialkfraftErgebnisItem.Location = New System.Drawing.Point(0, 399)
        Me.MidRadialkfraftErgebnisItem.Name = "MidRadialkfraftErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MidRadialkfraftErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MidRadialkfraftErgebnisItem, "NORROVIO_Druck_MittlereRadialkraft")
        Me.MidRadialkfraftErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MidRadialkfraftErgebnisItem.TabIndex = 18
        Me.MidRadialkfraftErgebnisItem.Text = "F<sub>R,m</sub>"
        '
        'MaxAxialkraftErgebnisItem
        '
        Me.MaxAxialkraftErgebnisItem.AutoSize = True
        Me.MaxAxialkraftErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaxAxialkraftErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MaxAxialkraftErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaxAxialkraftErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.MaxAxialkraftErgebnisItem.Location = New System.Drawing.Point(0, 424)
        Me.MaxAxialkraftErgebnisItem.Name = "MaxAxialkraftErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaxAxialkraftErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaxAxialkraftErgebnisItem, "NORROVIO_Druck_MaxAxialkraft")
        Me.MaxAxialkraftErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MaxAxialkraftErgebnisItem.TabIndex = 19
        Me.MaxAxialkraftErgebnisItem.Text = "F<sub>A,max</sub>"
        '
        'MidAxialkraftErgebnisItem
        '
        Me.MidAxialkraftErgebnisItem.AutoSize = True
        Me.MidAxialkraftErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MidAxialkraftErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MidAxialkraftErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MidAxialkraftErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.MidAxialkraftErgebnisItem.Location = New System.Drawing.Point(0, 449)
        Me.MidAxialkraftErgebnisItem.Name = "MidAxialkraftErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MidAxialkraftErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MidAxialkraftErgebnisItem, "NORROVIO_Druck_MittlereAxialkraft")
        Me.MidAxialkraftErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MidAxialkraftErgebnisItem.TabIndex = 20
        Me.MidAxialkraftErgebnisItem.Text = "F<sub>A,m</sub>"
        '
        'GetriebeLebensdauerErgebnisItem
        '
        Me.GetriebeLebensdauerErgebnisItem.AutoSize = True
        Me.GetriebeLebensdauerErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeLebensdauerErgebnisItem.BackColor = System.Drawing.Color.White
        Me.GetriebeLebensdauerErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeLebensdauerErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.GetriebeLebensdauerErgebnisItem.Location = New System.Drawing.Point(0, 474)
        Me.GetriebeLebensdauerErgebnisItem.Name = "GetriebeLebensdauerErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeLebensdauerErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeLebensdauerErgebnisItem, "NORROVIO_Druck_Lebensdauer")
        Me.GetriebeLebensdauerErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.GetriebeLebensdauerErgebnisItem.TabIndex = 21
        Me.GetriebeLebensdauerErgebnisItem.Text = "L<sub>h</sub>"
        '
        'AuslastungsgradZyklusmomentErgebnisItem
        '
        Me.AuslastungsgradZyklusmomentErgebnisItem.AutoSize = True
        Me.AuslastungsgradZyklusmomentErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AuslastungsgradZyklusmomentErgebnisItem.BackColor = System.Drawing.Color.White
        Me.AuslastungsgradZyklusmomentErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AuslastungsgradZyklusmomentErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.AuslastungsgradZyklusmomentErgebnisItem.Location = New System.Drawing.Point(0, 499)
        Me.AuslastungsgradZyklusmomentErgebnisItem.Name = "AuslastungsgradZyklusmomentErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AuslastungsgradZyklusmomentErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AuslastungsgradZyklusmomentErgebnisItem, "NORROVIO_Druck_Systemauslastung")
        Me.AuslastungsgradZyklusmomentErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.AuslastungsgradZyklusmomentErgebnisItem.TabIndex = 33
        Me.AuslastungsgradZyklusmomentErgebnisItem.Text = "A<sub>TZ</sub>"
        '
        'LagerSicherheitErgebnisItem
        '
        Me.LagerSicherheitErgebnisItem.AutoSize = True
        Me.LagerSicherheitErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LagerSicherheitErgebnisItem.BackColor = System.Drawing.Color.White
        Me.LagerSicherheitErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LagerSicherheitErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.LagerSicherheitErgebnisItem.Location = New System.Drawing.Point(0, 524)
        Me.LagerSicherheitErgebnisItem.Name = "LagerSicherheitErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LagerSicherheitErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LagerSicherheitErgebnisItem, "Lagerdaten_Lagerauslastung")
        Me.LagerSicherheitErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.LagerSicherheitErgebnisItem.TabIndex = 22
        Me.LagerSicherheitErgebnisItem.Text = "A<sub>L</sub>"
        '
        'DynamischeWellensicherheitErgebnisItem
        '
        Me.DynamischeWellensicherheitErgebnisItem.AutoSize = True
        Me.DynamischeWellensicherheitErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DynamischeWellensicherheitErgebnisItem.BackColor = System.Drawing.Color.White
        Me.DynamischeWellensicherheitErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DynamischeWellensicherheitErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.DynamischeWellensicherheitErgebnisItem.Location = New System.Drawing.Point(0, 549)
        Me.DynamischeWellensicherheitErgebnisItem.Name = "DynamischeWellensicherheitErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DynamischeWellensicherheitErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DynamischeWellensicherheitErgebnisItem, "NORROVIO_Druck_DynWellenauslastung")
        Me.DynamischeWellensicherheitErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.DynamischeWellensicherheitErgebnisItem.TabIndex = 23
        Me.DynamischeWellensicherheitErgebnisItem.Text = "A<sub>d</sub>"
        '
        'StatischeWellensicherheitErgebnisItem
        '
        Me.StatischeWellensicherheitErgebnisItem.AutoSize = True
        Me.StatischeWellensicherheitErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StatischeWellensicherheitErgebnisItem.BackColor = System.Drawing.Color.White
        Me.StatischeWellensicherheitErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatischeWellensicherheitErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.StatischeWellensicherheitErgebnisItem.Location = New System.Drawing.Point(0, 574)
        Me.StatischeWellensicherheitErgebnisItem.Name = "StatischeWellensicherheitErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.StatischeWellensicherheitErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.StatischeWellensicherheitErgebnisItem, "NORROVIO_Druck_StatWellenauslastung")
        Me.StatischeWellensicherheitErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.StatischeWellensicherheitErgebnisItem.TabIndex = 24
        Me.StatischeWellensicherheitErgebnisItem.Text = "A<sub>f</sub>"
        '
        'SicherheitPassfederErgebnisItem
        '
        Me.SicherheitPassfederErgebnisItem.AutoSize = True
        Me.SicherheitPassfederErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SicherheitPassfederErgebnisItem.BackColor = System.Drawing.Color.White
        Me.SicherheitPassfederErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SicherheitPassfederErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.SicherheitPassfederErgebnisItem.Location = New System.Drawing.Point(0, 599)
        Me.SicherheitPassfederErgebnisItem.Name = "SicherheitPassfederErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SicherheitPassfederErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SicherheitPassfederErgebnisItem, "NORROVIO_Druck_AuslastungPassfeder")
        Me.SicherheitPassfederErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.SicherheitPassfederErgebnisItem.TabIndex = 25
        Me.SicherheitPassfederErgebnisItem.Text = "A<sub>p</sub>"
        '
        'ThermischeAuslastungErgebnisItem
        '
        Me.ThermischeAuslastungErgebnisItem.AutoSize = True
        Me.ThermischeAuslastungErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ThermischeAuslastungErgebnisItem.BackColor = System.Drawing.Color.White
        Me.ThermischeAuslastungErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThermischeAuslastungErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Getriebe
        Me.ThermischeAuslastungErgebnisItem.Location = New System.Drawing.Point(0, 624)
        Me.ThermischeAuslastungErgebnisItem.Name = "ThermischeAuslastungErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ThermischeAuslastungErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ThermischeAuslastungErgebnisItem, "NORROVIO_Druck_ThermischeAuslastung")
        Me.ThermischeAuslastungErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.ThermischeAuslastungErgebnisItem.TabIndex = 26
        Me.ThermischeAuslastungErgebnisItem.Text = "A<sub>ϑ</sub>"
        '
        'MotorLabel
        '
        Me.MotorLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Top, System.Windows.Forms.AnchorStyles)
        Me.MotorLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.MotorLabel.Location = New System.Drawing.Point(3, 675)
        Me.MotorLabel.Name = "MotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorLabel, Nothing)
        Me.MotorLabel.Size = New System.Drawing.Size(175, 18)
        Me.MotorLabel.TabIndex = 27
        Me.MotorLabel.Text = "Motor"
        '
        'MaxAntriebsdrehzahlErgebnisItem
        '
        Me.MaxAntriebsdrehzahlErgebnisItem.AutoSize = True
        Me.MaxAntriebsdrehzahlErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaxAntriebsdrehzahlErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MaxAntriebsdrehzahlErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaxAntriebsdrehzahlErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Motor
        Me.MaxAntriebsdrehzahlErgebnisItem.Location = New System.Drawing.Point(0, 748)
        Me.MaxAntriebsdrehzahlErgebnisItem.Name = "MaxAntriebsdrehzahlErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaxAntriebsdrehzahlErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaxAntriebsdrehzahlErgebnisItem, "Ergebnisse_MaxMotordrehzahl")
        Me.MaxAntriebsdrehzahlErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MaxAntriebsdrehzahlErgebnisItem.TabIndex = 28
        Me.MaxAntriebsdrehzahlErgebnisItem.Text = "n<sub>1,max</sub>"
        '
        'MaxMotorAbtriebsdrehmomentErgebnisItem
        '
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.AutoSize = True
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Motor
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.Location = New System.Drawing.Point(0, 698)
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.Name = "MaxMotorAbtriebsdrehmomentErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaxMotorAbtriebsdrehmomentErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaxMotorAbtriebsdrehmomentErgebnisItem, "Ergebnisse_MaxMotordrehmoment")
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.TabIndex = 30
        Me.MaxMotorAbtriebsdrehmomentErgebnisItem.Text = "T<sub>1,max</sub>"
        '
        'MidMotorAntriebsdrehmomentErgebnisItem
        '
        Me.MidMotorAntriebsdrehmomentErgebnisItem.AutoSize = True
        Me.MidMotorAntriebsdrehmomentErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MidMotorAntriebsdrehmomentErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MidMotorAntriebsdrehmomentErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MidMotorAntriebsdrehmomentErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Motor
        Me.MidMotorAntriebsdrehmomentErgebnisItem.Location = New System.Drawing.Point(0, 723)
        Me.MidMotorAntriebsdrehmomentErgebnisItem.Name = "MidMotorAntriebsdrehmomentErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MidMotorAntriebsdrehmomentErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MidMotorAntriebsdrehmomentErgebnisItem, "Ergebnisse_EffektivesMotordrehmoment")
        Me.MidMotorAntriebsdrehmomentErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MidMotorAntriebsdrehmomentErgebnisItem.TabIndex = 31
        Me.MidMotorAntriebsdrehmomentErgebnisItem.Text = "T<sub>1,m2</sub>"
        '
        'MidAntriebsdrehzahlErgebnisItem
        '
        Me.MidAntriebsdrehzahlErgebnisItem.AutoSize = True
        Me.MidAntriebsdrehzahlErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MidAntriebsdrehzahlErgebnisItem.BackColor = System.Drawing.Color.White
        Me.MidAntriebsdrehzahlErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MidAntriebsdrehzahlErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Motor
        Me.MidAntriebsdrehzahlErgebnisItem.Location = New System.Drawing.Point(0, 773)
        Me.MidAntriebsdrehzahlErgebnisItem.Name = "MidAntriebsdrehzahlErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MidAntriebsdrehzahlErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MidAntriebsdrehzahlErgebnisItem, "Ergebnisse_MittlereMotordrehzahl")
        Me.MidAntriebsdrehzahlErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.MidAntriebsdrehzahlErgebnisItem.TabIndex = 29
        Me.MidAntriebsdrehzahlErgebnisItem.Text = "n<sub>1,m</sub>"
        '
        'LambdaErgebnisItem
        '
        Me.LambdaErgebnisItem.AuslastungsbalkenTyp = NORROVIO.DriveControl.Enums.AuslastungsbalkenTyp.Lambda
        Me.LambdaErgebnisItem.AutoSize = True
        Me.LambdaErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LambdaErgebnisItem.BackColor = System.Drawing.Color.White
        Me.LambdaErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LambdaErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Motor
        Me.LambdaErgebnisItem.Location = New System.Drawing.Point(0, 798)
        Me.LambdaErgebnisItem.Name = "LambdaErgebnisItem"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LambdaErgebnisItem, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LambdaErgebnisItem, "norrovio_Lamda1")
        Me.LambdaErgebnisItem.Size = New System.Drawing.Size(181, 21)
        Me.LambdaErgebnisItem.TabIndex = 32
        Me.LambdaErgebnisItem.Text = "λ<sub>1,max</sub>"
        '
        'ScrollablePanel
        '
        Me.ScrollablePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScrollablePanel.Location = New System.Drawing.Point(0, 0)
        Me.ScrollablePanel.Name = "ScrollablePanel"
        '
        'ScrollablePanel.PanelContainer
        '
        Me.ScrollablePanel.PanelContainer.Controls.Add(Me.TableLayoutPanel)
        Me.ScrollablePanel.PanelContainer.Size = New System.Drawing.Size(181, 727)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ScrollablePanel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ScrollablePanel, Nothing)
        Me.ScrollablePanel.Size = New System.Drawing.Size(200, 729)
        Me.ScrollablePanel.TabIndex = 1
        '
        'Ergebnisse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ScrollablePanel)
        Me.Name = "Ergebnisse"
        Me.Size = New System.Drawing.Size(200, 729)
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        CType(Me.ApplikationLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RitzelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollablePanel.PanelContainer.ResumeLayout(False)
        Me.ScrollablePanel.PanelContainer.PerformLayout()
        CType(Me.ScrollablePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollablePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ApplikationLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GesamtzeitErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents ZykluszeitErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents EinschaltdauerErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MaxDrehzahlErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MidDrehzahlErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MaxDrehmomentErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MidApplikationsDrehmomentErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents ScreenTipExtender As ScreenTipExtender
    Friend WithEvents RitzelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GetriebeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RitzelMaxVorschubskraftErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MaxAbtriebsdrehzahlErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MidAbtriebsdrehzahlErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MaxAbtriebsdrehmomentErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MidAbtriebsdrehmomentErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MaxRadialkraftErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MidRadialkfraftErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MaxAxialkraftErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MidAxialkraftErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents GetriebeLebensdauerErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents LagerSicherheitErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents DynamischeWellensicherheitErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents StatischeWellensicherheitErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents SicherheitPassfederErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents ThermischeAuslastungErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MotorLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MaxAntriebsdrehzahlErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MidAntriebsdrehzahlErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MaxMotorAbtriebsdrehmomentErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents MidMotorAntriebsdrehmomentErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents LambdaErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents ScrollablePanel As Telerik.WinControls.UI.RadScrollablePanel
    Friend WithEvents AuslastungsgradZyklusmomentErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents DynamikFaktorErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem

End Class
End Namespace
