Namespace UI.Last.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BewegungZusatzDatenRow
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.lblCaption = New NORROVIO.UI.Controls.FormattableLabel()
        Me.chkConst = New Telerik.WinControls.UI.RadCheckBox()
        Me.lblA = New Telerik.WinControls.UI.RadLabel()
        Me.lblE = New Telerik.WinControls.UI.RadLabel()
        Me.twcDataA1 = New NORROVIO.UI.Controls.TechnischerWert()
        Me.twcDataE1 = New NORROVIO.UI.Controls.TechnischerWert()
        Me.twcDataA2 = New NORROVIO.UI.Controls.TechnischerWert()
        Me.twcDataE2 = New NORROVIO.UI.Controls.TechnischerWert()
        Me.twcDataA3 = New NORROVIO.UI.Controls.TechnischerWert()
        Me.twcDataE3 = New NORROVIO.UI.Controls.TechnischerWert()
        Me.twcDataA4 = New NORROVIO.UI.Controls.TechnischerWert()
        Me.twcDataE4 = New NORROVIO.UI.Controls.TechnischerWert()
        Me.RechnerButton = New Telerik.WinControls.UI.RadButton()
        Me.ChangeMonitorExtender = New Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender(Me.components)
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.chkConst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RechnerButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblCaption, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkConst, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblA, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblE, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.twcDataA1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.twcDataE1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.twcDataA2, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.twcDataE2, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.twcDataA3, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.twcDataE3, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.twcDataA4, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.twcDataE4, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RechnerButton, 7, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(474, 52)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblCaption
        '
        Me.lblCaption.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCaption.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lblCaption.BackColor = System.Drawing.Color.White
        Me.lblCaption.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblCaption.LabelWidth = 30
        Me.lblCaption.Location = New System.Drawing.Point(3, 15)
        Me.lblCaption.MaximumSize = New System.Drawing.Size(30, 0)
        Me.lblCaption.MinimumSize = New System.Drawing.Size(30, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblCaption, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.lblCaption, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.lblCaption, Nothing)
        Me.lblCaption.Size = New System.Drawing.Size(30, 21)
        Me.lblCaption.TabIndex = 0
        Me.lblCaption.TabStop = False
        Me.lblCaption.Text = "J"
        Me.lblCaption.ToolTipText = ""
        '
        'chkConst
        '
        Me.chkConst.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkConst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConst.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.chkConst.Location = New System.Drawing.Point(39, 18)
        Me.chkConst.Name = "chkConst"
        Me.TableLayoutPanel1.SetRowSpan(Me.chkConst, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.chkConst, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.chkConst, Nothing)
        Me.chkConst.Size = New System.Drawing.Size(15, 15)
        Me.chkConst.TabIndex = 1
        Me.chkConst.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'lblA
        '
        Me.lblA.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblA.Location = New System.Drawing.Point(60, 4)
        Me.lblA.Name = "lblA"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.lblA, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.lblA, Nothing)
        Me.lblA.Size = New System.Drawing.Size(30, 18)
        Me.lblA.TabIndex = 2
        Me.lblA.Text = "Start"
        '
        'lblE
        '
        Me.lblE.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblE.Location = New System.Drawing.Point(60, 30)
        Me.lblE.Name = "lblE"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.lblE, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.lblE, Nothing)
        Me.lblE.Size = New System.Drawing.Size(31, 18)
        Me.lblE.TabIndex = 8
        Me.lblE.Text = "Ende"
        '
        'twcDataA1
        '
        Me.twcDataA1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twcDataA1.AutoSize = True
        Me.twcDataA1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.twcDataA1.BackColor = System.Drawing.Color.White
        Me.twcDataA1.Bezeichnung = ""
        Me.twcDataA1.BezeichnungAnzeigen = False
        Me.twcDataA1.BorderHighlighted = False
        Me.twcDataA1.BorderHighlightedTooltip = Nothing
        Me.twcDataA1.DefaultEinheitenID = Nothing
        Me.twcDataA1.EinheitenDropDownAnzeigen = False
        Me.twcDataA1.EinheitenDropDownCollapsed = True
        Me.twcDataA1.EinheitenDropDownEnabled = True
        Me.twcDataA1.EinheitenID = 0
        Me.twcDataA1.EnableLayoutWhitespace = False
        Me.twcDataA1.LabelWidth = 86
        Me.twcDataA1.Location = New System.Drawing.Point(97, 3)
        Me.twcDataA1.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.twcDataA1.Maximum = Nothing
        Me.twcDataA1.Minimum = Nothing
        Me.twcDataA1.Name = "twcDataA1"
        Me.ChangeMonitorExtender.SetObserve(Me.twcDataA1, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.twcDataA1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.twcDataA1, Nothing)
        Me.twcDataA1.Size = New System.Drawing.Size(70, 20)
        Me.twcDataA1.TabIndex = 3
        '
        'twcDataE1
        '
        Me.twcDataE1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twcDataE1.AutoSize = True
        Me.twcDataE1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.twcDataE1.BackColor = System.Drawing.Color.White
        Me.twcDataE1.Bezeichnung = ""
        Me.twcDataE1.BezeichnungAnzeigen = False
        Me.twcDataE1.BorderHighlighted = False
        Me.twcDataE1.BorderHighlightedTooltip = Nothing
        Me.twcDataE1.DefaultEinheitenID = Nothing
        Me.twcDataE1.EinheitenDropDownAnzeigen = False
        Me.twcDataE1.EinheitenDropDownCollapsed = True
        Me.twcDataE1.EinheitenDropDownEnabled = True
        Me.twcDataE1.EinheitenID = 0
        Me.twcDataE1.EnableLayoutWhitespace = False
        Me.twcDataE1.LabelWidth = 86
        Me.twcDataE1.Location = New System.Drawing.Point(97, 29)
        Me.twcDataE1.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.twcDataE1.Maximum = Nothing
        Me.twcDataE1.Minimum = Nothing
        Me.twcDataE1.Name = "twcDataE1"
        Me.ChangeMonitorExtender.SetObserve(Me.twcDataE1, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.twcDataE1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.twcDataE1, Nothing)
        Me.twcDataE1.Size = New System.Drawing.Size(70, 20)
        Me.twcDataE1.TabIndex = 9
        '
        'twcDataA2
        '
        Me.twcDataA2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twcDataA2.AutoSize = True
        Me.twcDataA2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.twcDataA2.BackColor = System.Drawing.Color.White
        Me.twcDataA2.Bezeichnung = ""
        Me.twcDataA2.BezeichnungAnzeigen = False
        Me.twcDataA2.BorderHighlighted = False
        Me.twcDataA2.BorderHighlightedTooltip = Nothing
        Me.twcDataA2.DefaultEinheitenID = Nothing
        Me.twcDataA2.EinheitenDropDownAnzeigen = False
        Me.twcDataA2.EinheitenDropDownCollapsed = True
        Me.twcDataA2.EinheitenDropDownEnabled = True
        Me.twcDataA2.EinheitenID = 0
        Me.twcDataA2.EnableLayoutWhitespace = False
        Me.twcDataA2.LabelWidth = 86
        Me.twcDataA2.Location = New System.Drawing.Point(173, 3)
        Me.twcDataA2.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.twcDataA2.Maximum = Nothing
        Me.twcDataA2.Minimum = Nothing
        Me.twcDataA2.Name = "twcDataA2"
        Me.ChangeMonitorExtender.SetObserve(Me.twcDataA2, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.twcDataA2, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.twcDataA2, Nothing)
        Me.twcDataA2.Size = New System.Drawing.Size(70, 20)
        Me.twcDataA2.TabIndex = 4
        '
        'twcDataE2
        '
        Me.twcDataE2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twcDataE2.AutoSize = True
        Me.twcDataE2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.twcDataE2.BackColor = System.Drawing.Color.White
        Me.twcDataE2.Bezeichnung = ""
        Me.twcDataE2.BezeichnungAnzeigen = False
        Me.twcDataE2.BorderHighlighted = False
        Me.twcDataE2.BorderHighlightedTooltip = Nothing
        Me.twcDataE2.DefaultEinheitenID = Nothing
        Me.twcDataE2.EinheitenDropDownAnzeigen = False
        Me.twcDataE2.EinheitenDropDownCollapsed = True
        Me.twcDataE2.EinheitenDropDownEnabled = True
        Me.twcDataE2.EinheitenID = 0
        Me.twcDataE2.EnableLayoutWhitespace = False
        Me.twcDataE2.LabelWidth = 86
        Me.twcDataE2.Location = New System.Drawing.Point(173, 29)
        Me.twcDataE2.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.twcDataE2.Maximum = Nothing
        Me.twcDataE2.Minimum = Nothing
        Me.twcDataE2.Name = "twcDataE2"
        Me.ChangeMonitorExtender.SetObserve(Me.twcDataE2, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.twcDataE2, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.twcDataE2, Nothing)
        Me.twcDataE2.Size = New System.Drawing.Size(70, 20)
        Me.twcDataE2.TabIndex = 10
        '
        'twcDataA3
        '
        Me.twcDataA3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twcDataA3.AutoSize = True
        Me.twcDataA3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.twcDataA3.BackColor = System.Drawing.Color.White
        Me.twcDataA3.Bezeichnung = ""
        Me.twcDataA3.BezeichnungAnzeigen = False
        Me.twcDataA3.BorderHighlighted = False
        Me.twcDataA3.BorderHighlightedTooltip = Nothing
        Me.twcDataA3.DefaultEinheitenID = Nothing
        Me.twcDataA3.EinheitenDropDownAnzeigen = False
        Me.twcDataA3.EinheitenDropDownCollapsed = True
        Me.twcDataA3.EinheitenDropDownEnabled = True
        Me.twcDataA3.EinheitenID = 0
        Me.twcDataA3.EnableLayoutWhitespace = False
        Me.twcDataA3.LabelWidth = 86
        Me.twcDataA3.Location = New System.Drawing.Point(249, 3)
        Me.twcDataA3.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.twcDataA3.Maximum = Nothing
        Me.twcDataA3.Minimum = Nothing
        Me.twcDataA3.Name = "twcDataA3"
        Me.ChangeMonitorExtender.SetObserve(Me.twcDataA3, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.twcDataA3, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.twcDataA3, Nothing)
        Me.twcDataA3.Size = New System.Drawing.Size(70, 20)
        Me.twcDataA3.TabIndex = 5
        '
        'twcDataE3
        '
        Me.twcDataE3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twcDataE3.AutoSize = True
        Me.twcDataE3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.twcDataE3.BackColor = System.Drawing.Color.White
        Me.twcDataE3.Bezeichnung = ""
        Me.twcDataE3.BezeichnungAnzeigen = False
        Me.twcDataE3.BorderHighlighted = False
        Me.twcDataE3.BorderHighlightedTooltip = Nothing
        Me.twcDataE3.DefaultEinheitenID = Nothing
        Me.twcDataE3.EinheitenDropDownAnzeigen = False
        Me.twcDataE3.EinheitenDropDownCollapsed = True
        Me.twcDataE3.EinheitenDropDownEnabled = True
        Me.twcDataE3.EinheitenID = 0
        Me.twcDataE3.EnableLayoutWhitespace = False
        Me.twcDataE3.LabelWidth = 86
        Me.twcDataE3.Location = New System.Drawing.Point(249, 29)
        Me.twcDataE3.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.twcDataE3.Maximum = Nothing
        Me.twcDataE3.Minimum = Nothing
        Me.twcDataE3.Name = "twcDataE3"
        Me.ChangeMonitorExtender.SetObserve(Me.twcDataE3, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.twcDataE3, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.twcDataE3, Nothing)
        Me.twcDataE3.Size = New System.Drawing.Size(70, 20)
        Me.twcDataE3.TabIndex = 11
        '
        'twcDataA4
        '
        Me.twcDataA4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twcDataA4.AutoSize = True
        Me.twcDataA4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.twcDataA4.BackColor = System.Drawing.Color.White
        Me.twcDataA4.Bezeichnung = ""
        Me.twcDataA4.BezeichnungAnzeigen = False
        Me.twcDataA4.BorderHighlighted = False
        Me.twcDataA4.BorderHighlightedTooltip = Nothing
        Me.twcDataA4.DefaultEinheitenID = Nothing
        Me.twcDataA4.EinheitenDropDownAnzeigen = False
        Me.twcDataA4.EinheitenDropDownCollapsed = True
        Me.twcDataA4.EinheitenDropDownEnabled = True
        Me.twcDataA4.EinheitenID = 0
        Me.twcDataA4.EnableLayoutWhitespace = False
        Me.twcDataA4.LabelWidth = 86
        Me.twcDataA4.Location = New System.Drawing.Point(325, 3)
        Me.twcDataA4.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.twcDataA4.Maximum = Nothing
        Me.twcDataA4.Minimum = Nothing
        Me.twcDataA4.Name = "twcDataA4"
        Me.ChangeMonitorExtender.SetObserve(Me.twcDataA4, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.twcDataA4, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.twcDataA4, Nothing)
        Me.twcDataA4.Size = New System.Drawing.Size(73, 20)
        Me.twcDataA4.TabIndex = 6
        '
        'twcDataE4
        '
        Me.twcDataE4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twcDataE4.AutoSize = True
        Me.twcDataE4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.twcDataE4.BackColor = System.Drawing.Color.White
        Me.twcDataE4.Bezeichnung = ""
        Me.twcDataE4.BezeichnungAnzeigen = False
        Me.twcDataE4.BorderHighlighted = False
        Me.twcDataE4.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.twcDataE4, 2)
        Me.twcDataE4.DefaultEinheitenID = Nothing
        Me.twcDataE4.EinheitenDropDownEnabled = True
        Me.twcDataE4.EinheitenID = 0
        Me.twcDataE4.EnableLayoutWhitespace = False
        Me.twcDataE4.LabelWidth = 86
        Me.twcDataE4.Location = New System.Drawing.Point(325, 29)
        Me.twcDataE4.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.twcDataE4.Maximum = Nothing
        Me.twcDataE4.Minimum = Nothing
        Me.twcDataE4.Name = "twcDataE4"
        Me.ChangeMonitorExtender.SetObserve(Me.twcDataE4, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.twcDataE4, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.twcDataE4, Nothing)
        Me.twcDataE4.Size = New System.Drawing.Size(146, 20)
        Me.twcDataE4.TabIndex = 12
        '
        'RechnerButton
        '
        Me.RechnerButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RechnerButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.RechnerButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RechnerButton.Location = New System.Drawing.Point(427, 3)
        Me.RechnerButton.Name = "RechnerButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RechnerButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RechnerButton, "NORROVIO_Massenträgheitsrechner")
        Me.RechnerButton.Size = New System.Drawing.Size(20, 20)
        Me.RechnerButton.TabIndex = 7
        CType(Me.RechnerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.RechnerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.RechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.RechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.RechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'BewegungZusatzDatenRow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "BewegungZusatzDatenRow"
        Me.Size = New System.Drawing.Size(474, 52)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.chkConst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RechnerButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents ChangeMonitorExtender As Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender
    Friend WithEvents lblCaption As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents chkConst As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents lblA As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblE As Telerik.WinControls.UI.RadLabel
    Friend WithEvents twcDataA1 As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents twcDataE1 As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents twcDataA2 As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents twcDataE2 As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents twcDataA3 As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents twcDataE3 As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents twcDataA4 As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents twcDataE4 As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents RechnerButton As Telerik.WinControls.UI.RadButton

End Class
End Namespace
