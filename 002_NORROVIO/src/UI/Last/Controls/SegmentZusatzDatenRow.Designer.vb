Namespace UI.Last.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SegmentZusatzDatenRow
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
        Me.RechnerButton = New Telerik.WinControls.UI.RadButton()
        Me.chkConst = New Telerik.WinControls.UI.RadCheckBox()
        Me.TWC_Start = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TWC_Ende = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.ChangeMonitorExtender = New Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender(Me.components)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Control).SuspendLayout()
        CType(Me.RechnerButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkConst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Panel).AutoSize = True
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Panel).AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).ColumnCount = 5
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).Controls.Add(Me.lblCaption, 0, 0)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).Controls.Add(Me.RechnerButton, 2, 0)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).Controls.Add(Me.chkConst, 1, 0)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).Controls.Add(Me.TWC_Start, 3, 0)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).Controls.Add(Me.TWC_Ende, 4, 0)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Control).Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Control).Location = New System.Drawing.Point(0, 0)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Control).Name = "TableLayoutPanel1"
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).RowCount = 1
        CType(Me.TableLayoutPanel1, System.Windows.Forms.TableLayoutPanel).RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Control).Size = New System.Drawing.Size(318, 27)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Control).TabIndex = 0
        '
        'lblCaption
        '
        Me.lblCaption.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCaption.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lblCaption.BackColor = System.Drawing.Color.White
        Me.lblCaption.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblCaption.LabelWidth = 40
        Me.lblCaption.Location = New System.Drawing.Point(3, 3)
        Me.lblCaption.MinimumSize = New System.Drawing.Size(40, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.lblCaption, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.lblCaption, Nothing)
        Me.lblCaption.Size = New System.Drawing.Size(40, 21)
        Me.lblCaption.TabIndex = 1
        Me.lblCaption.TabStop = False
        Me.lblCaption.Text = "J"
        Me.lblCaption.ToolTipText = ""
        '
        'RechnerButton
        '
        Me.RechnerButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RechnerButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.RechnerButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RechnerButton.Location = New System.Drawing.Point(70, 3)
        Me.RechnerButton.Name = "RechnerButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RechnerButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RechnerButton, "NORROVIO_Massenträgheitsrechner")
        Me.RechnerButton.Size = New System.Drawing.Size(20, 20)
        Me.RechnerButton.TabIndex = 1
        CType(Me.RechnerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.RechnerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.RechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.RechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.RechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
        '
        'chkConst
        '
        Me.chkConst.Anchor = System.Windows.Forms.AnchorStyles.None
        CType(Me.chkConst, Telerik.WinControls.UI.RadToggleButton).CheckState = System.Windows.Forms.CheckState.Checked
        CType(Me.chkConst, Telerik.WinControls.UI.RadButtonBase).DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.chkConst.Location = New System.Drawing.Point(49, 6)
        Me.chkConst.Name = "chkConst"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.chkConst, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.chkConst, Nothing)
        Me.chkConst.Size = New System.Drawing.Size(15, 15)
        Me.chkConst.TabIndex = 0
        CType(Me.chkConst, Telerik.WinControls.UI.RadToggleButton).ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'TWC_Start
        '
        Me.TWC_Start.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CType(Me.TWC_Start, System.Windows.Forms.UserControl).AutoSize = True
        Me.TWC_Start.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TWC_Start.BackColor = System.Drawing.Color.White
        Me.TWC_Start.Bezeichnung = ""
        Me.TWC_Start.BezeichnungAnzeigen = False
        Me.TWC_Start.BorderHighlighted = False
        Me.TWC_Start.BorderHighlightedTooltip = Nothing
        Me.TWC_Start.DefaultEinheitenID = Nothing
        Me.TWC_Start.EinheitenDropDownAnzeigen = False
        Me.TWC_Start.EinheitenDropDownCollapsed = True
        Me.TWC_Start.EinheitenDropDownEnabled = True
        Me.TWC_Start.EinheitenID = New Nullable(Of Integer)(CType(0, Integer))
        Me.TWC_Start.EnableLayoutWhitespace = False
        Me.TWC_Start.LabelWidth = 86
        Me.TWC_Start.Location = New System.Drawing.Point(96, 3)
        Me.TWC_Start.MassID = CType(0, Global.NORROVIO.DriveControl.Einheiten.Maß)
        Me.TWC_Start.Maximum = Nothing
        Me.TWC_Start.Minimum = Nothing
        Me.TWC_Start.Name = "TWC_Start"
        Me.ChangeMonitorExtender.SetObserve(Me.TWC_Start, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TWC_Start, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TWC_Start, Nothing)
        Me.TWC_Start.Size = New System.Drawing.Size(72, 20)
        Me.TWC_Start.TabIndex = 2
        '
        'TWC_Ende
        '
        Me.TWC_Ende.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CType(Me.TWC_Ende, System.Windows.Forms.UserControl).AutoSize = True
        Me.TWC_Ende.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TWC_Ende.BackColor = System.Drawing.Color.White
        Me.TWC_Ende.Bezeichnung = ""
        Me.TWC_Ende.BezeichnungAnzeigen = False
        Me.TWC_Ende.BorderHighlighted = False
        Me.TWC_Ende.BorderHighlightedTooltip = Nothing
        Me.TWC_Ende.DefaultEinheitenID = Nothing
        Me.TWC_Ende.EinheitenDropDownEnabled = True
        Me.TWC_Ende.EinheitenID = New Nullable(Of Integer)(CType(0, Integer))
        Me.TWC_Ende.EnableLayoutWhitespace = False
        Me.TWC_Ende.LabelWidth = 86
        Me.TWC_Ende.Location = New System.Drawing.Point(174, 3)
        Me.TWC_Ende.MassID = CType(0, Global.NORROVIO.DriveControl.Einheiten.Maß)
        Me.TWC_Ende.Maximum = Nothing
        Me.TWC_Ende.Minimum = Nothing
        Me.TWC_Ende.Name = "TWC_Ende"
        Me.ChangeMonitorExtender.SetObserve(Me.TWC_Ende, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TWC_Ende, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TWC_Ende, Nothing)
        Me.TWC_Ende.Size = New System.Drawing.Size(141, 20)
        Me.TWC_Ende.TabIndex = 4
        '
        'SegmentZusatzDatenRow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        CType(Me, System.Windows.Forms.UserControl).AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "SegmentZusatzDatenRow"
        Me.Size = New System.Drawing.Size(318, 27)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Control).PerformLayout()
        CType(Me.RechnerButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkConst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents ChangeMonitorExtender As Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender

    Friend WithEvents lblCaption As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents chkConst As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RechnerButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TWC_Start As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TWC_Ende As NORROVIO.UI.Controls.TechnischerWert

End Class
End Namespace
