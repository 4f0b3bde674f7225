Namespace UI.Ritzel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RitzelAuswahl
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
        Me.RitzelSchraegungswinkelUpDownComboBox = New NORROVIO.UI.Controls.UpDownComboBox()
        Me.VerwendenCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.RitzelTabelleOeffnenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.RitzelZuruecksetzenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.RitzelTypUpDownComboBox = New NORROVIO.UI.Controls.UpDownComboBox()
        Me.RitzelModulUpDownComboBox = New NORROVIO.UI.Controls.UpDownComboBox()
        Me.RitzelZaehnezahlUpDownComboBox = New NORROVIO.UI.Controls.UpDownComboBox()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.VerwendenCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RitzelTabelleOeffnenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RitzelZuruecksetzenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelSchraegungswinkelUpDownComboBox, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.VerwendenCheckBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelTabelleOeffnenRadButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelZuruecksetzenRadButton, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelTypUpDownComboBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelModulUpDownComboBox, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.RitzelZaehnezahlUpDownComboBox, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(177, 134)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'RitzelSchraegungswinkelUpDownComboBox
        '
        Me.RitzelSchraegungswinkelUpDownComboBox.AutoSize = True
        Me.RitzelSchraegungswinkelUpDownComboBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RitzelSchraegungswinkelUpDownComboBox.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.RitzelSchraegungswinkelUpDownComboBox, 3)
        Me.RitzelSchraegungswinkelUpDownComboBox.DisplayMember = "Schraegungswinkel"
        Me.RitzelSchraegungswinkelUpDownComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RitzelSchraegungswinkelUpDownComboBox.FormatString = ""
        Me.RitzelSchraegungswinkelUpDownComboBox.LabelWidth = 105
        Me.RitzelSchraegungswinkelUpDownComboBox.Location = New System.Drawing.Point(3, 110)
        Me.RitzelSchraegungswinkelUpDownComboBox.Name = "RitzelSchraegungswinkelUpDownComboBox"
        Me.RitzelSchraegungswinkelUpDownComboBox.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelSchraegungswinkelUpDownComboBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelSchraegungswinkelUpDownComboBox, Nothing)
        Me.RitzelSchraegungswinkelUpDownComboBox.ShowUpDownButtons = True
        Me.RitzelSchraegungswinkelUpDownComboBox.Size = New System.Drawing.Size(171, 21)
        Me.RitzelSchraegungswinkelUpDownComboBox.TabIndex = 101
        Me.RitzelSchraegungswinkelUpDownComboBox.Text = "Schrägungswinkel"
        Me.RitzelSchraegungswinkelUpDownComboBox.ToolTipSprachcodeNächstesElement = ""
        Me.RitzelSchraegungswinkelUpDownComboBox.ToolTipSprachcodeVorherigesElement = ""
        Me.RitzelSchraegungswinkelUpDownComboBox.ValueMember = "Schraegungswinkel"
        '
        'VerwendenCheckBox
        '
        Me.VerwendenCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VerwendenCheckBox.Location = New System.Drawing.Point(3, 4)
        Me.VerwendenCheckBox.Name = "VerwendenCheckBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerwendenCheckBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerwendenCheckBox, Nothing)
        Me.VerwendenCheckBox.Size = New System.Drawing.Size(77, 18)
        Me.VerwendenCheckBox.TabIndex = 95
        Me.VerwendenCheckBox.Text = "Verwenden"
        '
        'RitzelTabelleOeffnenRadButton
        '
        Me.RitzelTabelleOeffnenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RitzelTabelleOeffnenRadButton.Image = My.Resources.Res_Tabellenforms.Ritzeltabelle
        Me.RitzelTabelleOeffnenRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RitzelTabelleOeffnenRadButton.Location = New System.Drawing.Point(128, 3)
        Me.RitzelTabelleOeffnenRadButton.Name = "RitzelTabelleOeffnenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelTabelleOeffnenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelTabelleOeffnenRadButton, "NORROVIO_Ritzelauswahl")
        Me.RitzelTabelleOeffnenRadButton.Size = New System.Drawing.Size(20, 20)
        Me.RitzelTabelleOeffnenRadButton.TabIndex = 96
        CType(Me.RitzelTabelleOeffnenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Tabellenforms.Ritzeltabelle
        CType(Me.RitzelTabelleOeffnenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.RitzelTabelleOeffnenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.RitzelTabelleOeffnenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.RitzelTabelleOeffnenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'RitzelZuruecksetzenRadButton
        '
        Me.RitzelZuruecksetzenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RitzelZuruecksetzenRadButton.Image = My.Resources.Res_Tabellenforms.Ritzel_löschen
        Me.RitzelZuruecksetzenRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RitzelZuruecksetzenRadButton.Location = New System.Drawing.Point(154, 3)
        Me.RitzelZuruecksetzenRadButton.Name = "RitzelZuruecksetzenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelZuruecksetzenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelZuruecksetzenRadButton, "norrovio_Ritzelauswahl_Loeschen")
        Me.RitzelZuruecksetzenRadButton.Size = New System.Drawing.Size(20, 20)
        Me.RitzelZuruecksetzenRadButton.TabIndex = 97
        CType(Me.RitzelZuruecksetzenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Tabellenforms.Ritzel_löschen
        CType(Me.RitzelZuruecksetzenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.RitzelZuruecksetzenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.RitzelZuruecksetzenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.RitzelZuruecksetzenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'RitzelTypUpDownComboBox
        '
        Me.RitzelTypUpDownComboBox.AutoSize = True
        Me.RitzelTypUpDownComboBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RitzelTypUpDownComboBox.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.RitzelTypUpDownComboBox, 3)
        Me.RitzelTypUpDownComboBox.DisplayMember = "Ritzel_Typ"
        Me.RitzelTypUpDownComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RitzelTypUpDownComboBox.FormatString = ""
        Me.RitzelTypUpDownComboBox.LabelWidth = 105
        Me.RitzelTypUpDownComboBox.Location = New System.Drawing.Point(3, 29)
        Me.RitzelTypUpDownComboBox.Name = "RitzelTypUpDownComboBox"
        Me.RitzelTypUpDownComboBox.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelTypUpDownComboBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelTypUpDownComboBox, "norrovio_TTTeilkreisD")
        Me.RitzelTypUpDownComboBox.ShowUpDownButtons = True
        Me.RitzelTypUpDownComboBox.Size = New System.Drawing.Size(171, 21)
        Me.RitzelTypUpDownComboBox.TabIndex = 98
        Me.RitzelTypUpDownComboBox.Text = "Ritzeltyp"
        Me.RitzelTypUpDownComboBox.ToolTipSprachcodeNächstesElement = ""
        Me.RitzelTypUpDownComboBox.ToolTipSprachcodeVorherigesElement = ""
        Me.RitzelTypUpDownComboBox.ValueMember = "Ritzel_Typ"
        '
        'RitzelModulUpDownComboBox
        '
        Me.RitzelModulUpDownComboBox.AutoSize = True
        Me.RitzelModulUpDownComboBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RitzelModulUpDownComboBox.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.RitzelModulUpDownComboBox, 3)
        Me.RitzelModulUpDownComboBox.DisplayMember = "Modul"
        Me.RitzelModulUpDownComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RitzelModulUpDownComboBox.FormatString = ""
        Me.RitzelModulUpDownComboBox.LabelWidth = 105
        Me.RitzelModulUpDownComboBox.Location = New System.Drawing.Point(3, 56)
        Me.RitzelModulUpDownComboBox.Name = "RitzelModulUpDownComboBox"
        Me.RitzelModulUpDownComboBox.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelModulUpDownComboBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelModulUpDownComboBox, Nothing)
        Me.RitzelModulUpDownComboBox.ShowUpDownButtons = True
        Me.RitzelModulUpDownComboBox.Size = New System.Drawing.Size(171, 21)
        Me.RitzelModulUpDownComboBox.TabIndex = 99
        Me.RitzelModulUpDownComboBox.Text = "Modul"
        Me.RitzelModulUpDownComboBox.ToolTipSprachcodeNächstesElement = ""
        Me.RitzelModulUpDownComboBox.ToolTipSprachcodeVorherigesElement = ""
        Me.RitzelModulUpDownComboBox.ValueMember = "Modul"
        '
        'RitzelZaehnezahlUpDownComboBox
        '
        Me.RitzelZaehnezahlUpDownComboBox.AutoSize = True
        Me.RitzelZaehnezahlUpDownComboBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RitzelZaehnezahlUpDownComboBox.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.RitzelZaehnezahlUpDownComboBox, 3)
        Me.RitzelZaehnezahlUpDownComboBox.DisplayMember = "Zaehnezahl"
        Me.RitzelZaehnezahlUpDownComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RitzelZaehnezahlUpDownComboBox.FormatString = ""
        Me.RitzelZaehnezahlUpDownComboBox.LabelWidth = 105
        Me.RitzelZaehnezahlUpDownComboBox.Location = New System.Drawing.Point(3, 83)
        Me.RitzelZaehnezahlUpDownComboBox.Name = "RitzelZaehnezahlUpDownComboBox"
        Me.RitzelZaehnezahlUpDownComboBox.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RitzelZaehnezahlUpDownComboBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RitzelZaehnezahlUpDownComboBox, Nothing)
        Me.RitzelZaehnezahlUpDownComboBox.ShowUpDownButtons = True
        Me.RitzelZaehnezahlUpDownComboBox.Size = New System.Drawing.Size(171, 21)
        Me.RitzelZaehnezahlUpDownComboBox.TabIndex = 100
        Me.RitzelZaehnezahlUpDownComboBox.Text = "Zähnezahl"
        Me.RitzelZaehnezahlUpDownComboBox.ToolTipSprachcodeNächstesElement = ""
        Me.RitzelZaehnezahlUpDownComboBox.ToolTipSprachcodeVorherigesElement = ""
        Me.RitzelZaehnezahlUpDownComboBox.ValueMember = "Zaehnezahl"
        '
        'RitzelAuswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "RitzelAuswahl"
        Me.Size = New System.Drawing.Size(177, 134)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.VerwendenCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RitzelTabelleOeffnenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RitzelZuruecksetzenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender

    Protected WithEvents VerwendenCheckBox As Telerik.WinControls.UI.RadCheckBox
    Protected WithEvents RitzelTabelleOeffnenRadButton As Telerik.WinControls.UI.RadButton
    Protected WithEvents RitzelZuruecksetzenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents RitzelTypUpDownComboBox As UI.Controls.UpDownComboBox
    Friend WithEvents RitzelModulUpDownComboBox As UI.Controls.UpDownComboBox
    Friend WithEvents RitzelZaehnezahlUpDownComboBox As UI.Controls.UpDownComboBox
    Friend WithEvents RitzelSchraegungswinkelUpDownComboBox As UI.Controls.UpDownComboBox
End Class
End Namespace
