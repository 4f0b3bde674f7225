Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JsonExportForm
    Inherits NORROVIO.UI.Common.NorrovioForm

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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeKalkulationRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.DrehmomentKalkulationRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.RegelstreckeKalkulationRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.InZwischenablageKopierenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GetriebeKalkulationRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrehmomentKalkulationRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RegelstreckeKalkulationRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.InZwischenablageKopierenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RegelstreckeKalkulationRadRadioButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GetriebeKalkulationRadRadioButton, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DrehmomentKalkulationRadRadioButton, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(44, 14)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(212, 72)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GetriebeKalkulationRadRadioButton
        '
        Me.GetriebeKalkulationRadRadioButton.AutoSize = False
        Me.GetriebeKalkulationRadRadioButton.Location = New System.Drawing.Point(3, 27)
        Me.GetriebeKalkulationRadRadioButton.Name = "GetriebeKalkulationRadRadioButton"
        Me.GetriebeKalkulationRadRadioButton.Size = New System.Drawing.Size(206, 18)
        Me.GetriebeKalkulationRadRadioButton.TabIndex = 2
        Me.GetriebeKalkulationRadRadioButton.Text = "Getriebe Kalkulation"
        '
        'DrehmomentKalkulationRadRadioButton
        '
        Me.DrehmomentKalkulationRadRadioButton.AutoSize = False
        Me.DrehmomentKalkulationRadRadioButton.Location = New System.Drawing.Point(3, 51)
        Me.DrehmomentKalkulationRadRadioButton.Name = "DrehmomentKalkulationRadRadioButton"
        Me.DrehmomentKalkulationRadRadioButton.Size = New System.Drawing.Size(206, 18)
        Me.DrehmomentKalkulationRadRadioButton.TabIndex = 1
        Me.DrehmomentKalkulationRadRadioButton.Text = "Drehmoment Kalkulation"
        '
        'RegelstreckeKalkulationRadRadioButton
        '
        Me.RegelstreckeKalkulationRadRadioButton.AutoSize = False
        Me.RegelstreckeKalkulationRadRadioButton.Location = New System.Drawing.Point(3, 3)
        Me.RegelstreckeKalkulationRadRadioButton.Name = "RegelstreckeKalkulationRadRadioButton"
        Me.RegelstreckeKalkulationRadRadioButton.Size = New System.Drawing.Size(206, 18)
        Me.RegelstreckeKalkulationRadRadioButton.TabIndex = 0
        Me.RegelstreckeKalkulationRadRadioButton.Text = "Regelstrecken Kalkulation"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.05376!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.94624!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(301, 156)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.66102!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.33898!))
        Me.TableLayoutPanel3.Controls.Add(Me.InZwischenablageKopierenRadButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.AbbrechenRadButton, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 101)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(301, 55)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'InZwischenablageKopierenRadButton
        '
        Me.InZwischenablageKopierenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InZwischenablageKopierenRadButton.Location = New System.Drawing.Point(124, 15)
        Me.InZwischenablageKopierenRadButton.Margin = New System.Windows.Forms.Padding(5, 3, 10, 3)
        Me.InZwischenablageKopierenRadButton.Name = "InZwischenablageKopierenRadButton"
        Me.InZwischenablageKopierenRadButton.Size = New System.Drawing.Size(167, 24)
        Me.InZwischenablageKopierenRadButton.TabIndex = 1
        Me.InZwischenablageKopierenRadButton.Text = "In Zwischenablage kopieren"
        '
        'AbbrechenRadButton
        '
        Me.AbbrechenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenRadButton.Location = New System.Drawing.Point(10, 15)
        Me.AbbrechenRadButton.Margin = New System.Windows.Forms.Padding(10, 3, 5, 3)
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.AbbrechenRadButton.Size = New System.Drawing.Size(104, 24)
        Me.AbbrechenRadButton.TabIndex = 0
        Me.AbbrechenRadButton.Text = "Abbrechen"
        '
        'JsonExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 156)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Name = "JsonExportForm"
        Me.Text = "Json Export"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.GetriebeKalkulationRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrehmomentKalkulationRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RegelstreckeKalkulationRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.InZwischenablageKopierenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents RegelstreckeKalkulationRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents DrehmomentKalkulationRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents GetriebeKalkulationRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents InZwischenablageKopierenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
