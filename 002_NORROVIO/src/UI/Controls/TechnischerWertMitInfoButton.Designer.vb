Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TechnischerWertMitInfoButton
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.InfoRadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me._technischerWertControl = New NORROVIO.UI.Controls.TechnischerWert()
        CType(Me.InfoRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'InfoRadButton
        '
        Me.InfoRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.InfoRadButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InfoRadButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.InfoRadButton.Location = New System.Drawing.Point(73, 1)
        Me.InfoRadButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.InfoRadButton.Name = "InfoRadButton"
        Me.InfoRadButton.Size = New System.Drawing.Size(18, 18)
        Me.InfoRadButton.TabIndex = 1
        Me.InfoRadButton.TabStop = False
        CType(Me.InfoRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        CType(Me.InfoRadButton.GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.FillPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.InfoRadButton.GetChildAt(0).GetChildAt(2), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me._technischerWertControl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.InfoRadButton, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(94, 20)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        '_technischerWertControl
        '
        Me._technischerWertControl.AutoSize = True
        Me._technischerWertControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._technischerWertControl.BackColor = System.Drawing.Color.White
        Me._technischerWertControl.Bezeichnung = ""
        Me._technischerWertControl.BezeichnungAnzeigen = False
        Me._technischerWertControl.BorderHighlighted = False
        Me._technischerWertControl.BorderHighlightedTooltip = Nothing
        Me._technischerWertControl.DefaultEinheitenID = Nothing
        Me._technischerWertControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me._technischerWertControl.EinheitenDropDownAnzeigen = False
        Me._technischerWertControl.EinheitenDropDownCollapsed = True
        Me._technischerWertControl.EinheitenDropDownEnabled = True
        Me._technischerWertControl.EinheitenID = 0
        Me._technischerWertControl.EnableLayoutWhitespace = False
        Me._technischerWertControl.Location = New System.Drawing.Point(0, 0)
        Me._technischerWertControl.Margin = New System.Windows.Forms.Padding(0)
        Me._technischerWertControl.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me._technischerWertControl.Maximum = Nothing
        Me._technischerWertControl.Minimum = Nothing
        Me._technischerWertControl.Name = "_technischerWertControl"
        Me._technischerWertControl.Size = New System.Drawing.Size(70, 20)
        Me._technischerWertControl.TabIndex = 0
        '
        'TechnischerWertMitInfoButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "TechnischerWertMitInfoButton"
        Me.Size = New System.Drawing.Size(94, 20)
        CType(Me.InfoRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents InfoRadButton As Telerik.WinControls.UI.RadButton
    Private WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Private WithEvents _technischerWertControl As TechnischerWert
End Class
End Namespace
