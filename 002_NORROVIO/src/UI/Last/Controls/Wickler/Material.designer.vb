Namespace UI.Last.Controls.Wickler
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Material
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
        components = New ComponentModel.Container()
        TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Roh_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        B_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        S_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        LayoutButton = New Telerik.WinControls.UI.RadButton()
        ScreenTipExtender1 = New NORROVIO.UI.Controls.ScreenTipExtender(components)
        TableLayoutPanel1.SuspendLayout()
        CType(LayoutButton, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.AutoSize = True
        TableLayoutPanel1.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New Windows.Forms.ColumnStyle(Windows.Forms.SizeType.Percent, 100F))
        TableLayoutPanel1.ColumnStyles.Add(New Windows.Forms.ColumnStyle())
        TableLayoutPanel1.Controls.Add(Roh_TechnischerWert, 0, 2)
        TableLayoutPanel1.Controls.Add(B_TechnischerWert, 0, 0)
        TableLayoutPanel1.Controls.Add(S_TechnischerWert, 0, 1)
        TableLayoutPanel1.Controls.Add(LayoutButton, 1, 2)
        TableLayoutPanel1.Dock = Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New Drawing.Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 3
        TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle())
        TableLayoutPanel1.Size = New Drawing.Size(224, 81)
        TableLayoutPanel1.TabIndex = 0
        ' 
        ' Roh_TechnischerWert
        ' 
        Roh_TechnischerWert.AutoSize = True
        Roh_TechnischerWert.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Roh_TechnischerWert.BackColor = Drawing.Color.White
        Roh_TechnischerWert.Bezeichnung = "ρ"
        Roh_TechnischerWert.BorderHighlighted = False
        Roh_TechnischerWert.BorderHighlightedTooltip = Nothing
        Roh_TechnischerWert.DefaultEinheitenID = Nothing
        Roh_TechnischerWert.Dock = Windows.Forms.DockStyle.Fill
        Roh_TechnischerWert.EinheitenDropDownEnabled = True
        Roh_TechnischerWert.EinheitenID = 0
        Roh_TechnischerWert.Location = New Drawing.Point(3, 57)
        Roh_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dichte
        Roh_TechnischerWert.Maximum = Nothing
        Roh_TechnischerWert.Minimum = Nothing
        Roh_TechnischerWert.Name = "Roh_TechnischerWert"
        ScreenTipExtender1.SetScreenTipFallbackText(Roh_TechnischerWert, Nothing)
        ScreenTipExtender1.SetScreenTipTextCode(Roh_TechnischerWert, "norrovio_lblWRoh")
        Roh_TechnischerWert.Size = New Drawing.Size(192, 21)
        Roh_TechnischerWert.TabIndex = 2
        ' 
        ' B_TechnischerWert
        ' 
        B_TechnischerWert.AllowZero = False
        B_TechnischerWert.AutoSize = True
        B_TechnischerWert.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        B_TechnischerWert.BackColor = Drawing.Color.White
        B_TechnischerWert.Bezeichnung = "b"
        B_TechnischerWert.BorderHighlighted = False
        B_TechnischerWert.BorderHighlightedTooltip = Nothing
        B_TechnischerWert.DefaultEinheitenID = Nothing
        B_TechnischerWert.Dock = Windows.Forms.DockStyle.Fill
        B_TechnischerWert.EinheitenDropDownEnabled = True
        B_TechnischerWert.EinheitenID = 0
        B_TechnischerWert.Location = New Drawing.Point(3, 3)
        B_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        B_TechnischerWert.Maximum = Nothing
        B_TechnischerWert.Minimum = Nothing
        B_TechnischerWert.Name = "B_TechnischerWert"
        ScreenTipExtender1.SetScreenTipFallbackText(B_TechnischerWert, Nothing)
        ScreenTipExtender1.SetScreenTipTextCode(B_TechnischerWert, "norrovio_lblWBb")
        B_TechnischerWert.Size = New Drawing.Size(192, 21)
        B_TechnischerWert.TabIndex = 0
        ' 
        ' S_TechnischerWert
        ' 
        S_TechnischerWert.AllowZero = False
        S_TechnischerWert.AutoSize = True
        S_TechnischerWert.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        S_TechnischerWert.BackColor = Drawing.Color.White
        S_TechnischerWert.Bezeichnung = "s"
        S_TechnischerWert.BorderHighlighted = False
        S_TechnischerWert.BorderHighlightedTooltip = Nothing
        S_TechnischerWert.DefaultEinheitenID = Nothing
        S_TechnischerWert.Dock = Windows.Forms.DockStyle.Fill
        S_TechnischerWert.EinheitenDropDownEnabled = True
        S_TechnischerWert.EinheitenID = 0
        S_TechnischerWert.Location = New Drawing.Point(3, 30)
        S_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        S_TechnischerWert.Maximum = Nothing
        S_TechnischerWert.Minimum = Nothing
        S_TechnischerWert.Name = "S_TechnischerWert"
        ScreenTipExtender1.SetScreenTipFallbackText(S_TechnischerWert, Nothing)
        ScreenTipExtender1.SetScreenTipTextCode(S_TechnischerWert, "norrovio_lblWSMat")
        S_TechnischerWert.Size = New Drawing.Size(192, 21)
        S_TechnischerWert.TabIndex = 1
        ' 
        ' LayoutButton
        ' 
        LayoutButton.Anchor = Windows.Forms.AnchorStyles.None
        LayoutButton.ImageAlignment = Drawing.ContentAlignment.MiddleCenter
        LayoutButton.Location = New Drawing.Point(201, 57)
        LayoutButton.Name = "LayoutButton"
        ScreenTipExtender1.SetScreenTipFallbackText(LayoutButton, Nothing)
        ScreenTipExtender1.SetScreenTipTextCode(LayoutButton, Nothing)
        LayoutButton.Size = New Drawing.Size(20, 20)
        LayoutButton.TabIndex = 3
        LayoutButton.TabStop = False
        CType(LayoutButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = Drawing.ContentAlignment.MiddleCenter
        CType(LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = Windows.Forms.ImageLayout.Zoom
        CType(LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New Drawing.Size(16, 16)
        ' 
        ' Material
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        AutoSize = True
        AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        BackColor = Drawing.Color.White
        Controls.Add(TableLayoutPanel1)
        Name = "Material"
        Size = New Drawing.Size(224, 81)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        CType(LayoutButton, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel

    Friend WithEvents B_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents S_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Roh_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents LayoutButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender1 As NORROVIO.UI.Controls.ScreenTipExtender
End Class
End Namespace
