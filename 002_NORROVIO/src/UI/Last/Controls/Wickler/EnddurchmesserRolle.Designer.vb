Namespace UI.Last.Controls.Wickler
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnddurchmesserRolle
    Inherits NORROVIO.UI.Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.LayoutButton = New Telerik.WinControls.UI.RadButton()
        Me.DEnd_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.N_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Dn1_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.Dn_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.ScreenTipExtender1 = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutButton, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DEnd_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.N_TechnischerWertTextBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Dn1_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Dn_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(301, 108)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LayoutButton
        '
        Me.LayoutButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LayoutButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LayoutButton.Location = New System.Drawing.Point(278, 84)
        Me.LayoutButton.Name = "LayoutButton"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.LayoutButton, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.LayoutButton, Nothing)
        Me.LayoutButton.Size = New System.Drawing.Size(20, 20)
        Me.LayoutButton.TabIndex = 4
        Me.LayoutButton.TabStop = False
        CType(Me.LayoutButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'DEnd_TechnischerWert
        '
        Me.DEnd_TechnischerWert.AutoSize = True
        Me.DEnd_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DEnd_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DEnd_TechnischerWert.Bezeichnung = "D<sub>End</sub>"
        Me.DEnd_TechnischerWert.BezeichnungAnzeigen = True
        Me.DEnd_TechnischerWert.BorderHighlighted = False
        Me.DEnd_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DEnd_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DEnd_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DEnd_TechnischerWert.EinheitenID = CType(0, Short)
        Me.DEnd_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.DEnd_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DEnd_TechnischerWert.Maximum = Nothing
        Me.DEnd_TechnischerWert.Minimum = Nothing
        Me.DEnd_TechnischerWert.Name = "DEnd_TechnischerWert"
        Me.DEnd_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.DEnd_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.DEnd_TechnischerWert, "norrovio_lblWDendInput")
        Me.DEnd_TechnischerWert.Size = New System.Drawing.Size(269, 21)
        Me.DEnd_TechnischerWert.TabIndex = 0
        Me.DEnd_TechnischerWert.TechnischerWert = Nothing
        '
        'N_TechnischerWertTextBox
        '
        Me.N_TechnischerWertTextBox.AutoSize = True
        Me.N_TechnischerWertTextBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.N_TechnischerWertTextBox.BackColor = System.Drawing.Color.White
        Me.N_TechnischerWertTextBox.Bezeichnung = "n"
        Me.N_TechnischerWertTextBox.BorderHighlighted = False
        Me.N_TechnischerWertTextBox.BorderHighlightedTooltip = Nothing
        Me.N_TechnischerWertTextBox.DefaultEinheitenID = Nothing
        Me.N_TechnischerWertTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.N_TechnischerWertTextBox.EinheitenDropDownAnzeigen = True
        Me.N_TechnischerWertTextBox.EinheitenDropDownEnabled = True
        Me.N_TechnischerWertTextBox.EinheitenID = New Integer?(CType(0, Integer))
        Me.N_TechnischerWertTextBox.Enabled = True
        Me.N_TechnischerWertTextBox.Location = New System.Drawing.Point(3, 30)
        Me.N_TechnischerWertTextBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Anzahl
        Me.N_TechnischerWertTextBox.Maximum = Nothing
        Me.N_TechnischerWertTextBox.Minimum = Nothing
        Me.N_TechnischerWertTextBox.Name = "N_TechnischerWertTextBox"
        Me.N_TechnischerWertTextBox.ReadOnly = True
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.N_TechnischerWertTextBox, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.N_TechnischerWertTextBox, "norrovio_lblWnZyklen")
        Me.N_TechnischerWertTextBox.Size = New System.Drawing.Size(269, 21)
        Me.N_TechnischerWertTextBox.TabIndex = 1
        '
        'Dn1_TechnischerWert
        '
        Me.Dn1_TechnischerWert.AutoSize = True
        Me.Dn1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Dn1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Dn1_TechnischerWert.Bezeichnung = "D<sub>(n-1)</sub>"
        Me.Dn1_TechnischerWert.BezeichnungAnzeigen = True
        Me.Dn1_TechnischerWert.BorderHighlighted = False
        Me.Dn1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Dn1_TechnischerWert.ChangeIntern = False
        Me.Dn1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Dn1_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dn1_TechnischerWert.EinheitenID = CType(0, Short)
        Me.Dn1_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.Dn1_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.Dn1_TechnischerWert.Maximum = Nothing
        Me.Dn1_TechnischerWert.Minimum = Nothing
        Me.Dn1_TechnischerWert.Name = "Dn1_TechnischerWert"
        Me.Dn1_TechnischerWert.RadioButtonChecked = False
        Me.Dn1_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.Dn1_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.Dn1_TechnischerWert, "norrovio_lblWDend_n_1")
        Me.Dn1_TechnischerWert.Size = New System.Drawing.Size(269, 21)
        Me.Dn1_TechnischerWert.TabIndex = 2
        Me.Dn1_TechnischerWert.TechnischerWert = Nothing
        Me.Dn1_TechnischerWert.WerteTextBoxEnabled = False
        '
        'Dn_TechnischerWert
        '
        Me.Dn_TechnischerWert.AutoSize = True
        Me.Dn_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Dn_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Dn_TechnischerWert.Bezeichnung = "D<sub>(n)</sub>"
        Me.Dn_TechnischerWert.BezeichnungAnzeigen = True
        Me.Dn_TechnischerWert.BorderHighlighted = False
        Me.Dn_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Dn_TechnischerWert.ChangeIntern = False
        Me.Dn_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Dn_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dn_TechnischerWert.EinheitenID = CType(0, Short)
        Me.Dn_TechnischerWert.Location = New System.Drawing.Point(3, 84)
        Me.Dn_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.Dn_TechnischerWert.Maximum = Nothing
        Me.Dn_TechnischerWert.Minimum = Nothing
        Me.Dn_TechnischerWert.Name = "Dn_TechnischerWert"
        Me.Dn_TechnischerWert.RadioButtonChecked = True
        Me.Dn_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.Dn_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.Dn_TechnischerWert, "norrovio_lblWDend_n")
        Me.Dn_TechnischerWert.Size = New System.Drawing.Size(269, 21)
        Me.Dn_TechnischerWert.TabIndex = 3
        Me.Dn_TechnischerWert.TechnischerWert = Nothing
        Me.Dn_TechnischerWert.WerteTextBoxEnabled = False
        '
        'EnddurchmesserRolle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "EnddurchmesserRolle"
        Me.Size = New System.Drawing.Size(301, 108)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents LayoutButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender1 As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents DEnd_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents N_TechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Dn1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitRadioButton
    Friend WithEvents Dn_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitRadioButton
End Class
End Namespace
