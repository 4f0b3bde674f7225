Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PdfViewerTelerik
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
        Me.NichtMehrAnzeigenCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SchließenButton = New Telerik.WinControls.UI.RadButton()
        Me.PDFViewer = New Telerik.WinControls.UI.RadPdfViewer()
        Me.RadPdfViewerNavigator = New Telerik.WinControls.UI.RadPdfViewerNavigator()
        Me.DruckenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.StatusGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        CType(Me.NichtMehrAnzeigenCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchließenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PDFViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPdfViewerNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DruckenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'NichtMehrAnzeigenCheckBox
        '
        Me.NichtMehrAnzeigenCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NichtMehrAnzeigenCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NichtMehrAnzeigenCheckBox.Location = New System.Drawing.Point(12, 20)
        Me.NichtMehrAnzeigenCheckBox.Name = "NichtMehrAnzeigenCheckBox"
        Me.NichtMehrAnzeigenCheckBox.Size = New System.Drawing.Size(201, 18)
        Me.NichtMehrAnzeigenCheckBox.TabIndex = 18
        Me.NichtMehrAnzeigenCheckBox.Text = "Diese Meldung nicht mehr anzeigen"
        Me.NichtMehrAnzeigenCheckBox.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'SchließenButton
        '
        Me.SchließenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchließenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchließenButton.Location = New System.Drawing.Point(726, 14)
        Me.SchließenButton.Name = "SchließenButton"
        Me.SchließenButton.Size = New System.Drawing.Size(116, 31)
        Me.SchließenButton.TabIndex = 79
        Me.SchließenButton.Text = "Schließen"
        '
        'PDFViewer
        '
        Me.PDFViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PDFViewer.EnableThumbnails = False
        Me.PDFViewer.Location = New System.Drawing.Point(0, 38)
        Me.PDFViewer.Name = "PDFViewer"
        Me.PDFViewer.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.PDFViewer.Size = New System.Drawing.Size(854, 500)
        Me.PDFViewer.TabIndex = 80
        Me.PDFViewer.Text = "RadPdfViewer1"
        Me.PDFViewer.ThumbnailsScaleFactor = 0.15!
        '
        'RadPdfViewerNavigator
        '
        Me.RadPdfViewerNavigator.AssociatedViewer = Me.PDFViewer
        Me.RadPdfViewerNavigator.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPdfViewerNavigator.Location = New System.Drawing.Point(0, 0)
        Me.RadPdfViewerNavigator.Name = "RadPdfViewerNavigator"
        Me.RadPdfViewerNavigator.Size = New System.Drawing.Size(854, 38)
        Me.RadPdfViewerNavigator.TabIndex = 0
        Me.RadPdfViewerNavigator.Text = "RadPdfViewerNavigator"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.CommandBarRowElement).MinSize = New System.Drawing.Size(25, 25)
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.CommandBarButton).MinSize = New System.Drawing.Size(34, 34)
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.CommandBarButton).Image = Global.NORROVIO.My.Resources.Resources.Oeffnen
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.CommandBarButton).Text = "Open"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.CommandBarButton).ToolTipText = "Open"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.CommandBarButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.CommandBarButton).MinSize = New System.Drawing.Size(34, 34)
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.CommandBarButton).Image = Global.NORROVIO.My.Resources.Resources.TelerikPrint
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.CommandBarButton).Text = "Print"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.CommandBarButton).ToolTipText = "Print"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.CommandBarButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(2), Telerik.WinControls.UI.CommandBarSeparator).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(3), Telerik.WinControls.UI.CommandBarButton).MinSize = New System.Drawing.Size(34, 34)
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(3), Telerik.WinControls.UI.CommandBarButton).Image = Global.NORROVIO.My.Resources.Resources.TelerikSpeichern
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(3), Telerik.WinControls.UI.CommandBarButton).Text = "Save As"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(3), Telerik.WinControls.UI.CommandBarButton).ToolTipText = "Save As"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(3), Telerik.WinControls.UI.CommandBarButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(4), Telerik.WinControls.UI.CommandBarSeparator).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(5), Telerik.WinControls.UI.CommandBarButton).MinSize = New System.Drawing.Size(34, 34)
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(5), Telerik.WinControls.UI.CommandBarButton).Image = Global.NORROVIO.My.Resources.Resources.Rueckgaengig
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(5), Telerik.WinControls.UI.CommandBarButton).Text = "Rotate Counterclockwise"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(5), Telerik.WinControls.UI.CommandBarButton).ToolTipText = "Rotate Counterclockwise"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(5), Telerik.WinControls.UI.CommandBarButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(6), Telerik.WinControls.UI.CommandBarButton).MinSize = New System.Drawing.Size(34, 34)
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(6), Telerik.WinControls.UI.CommandBarButton).Image = Global.NORROVIO.My.Resources.Resources.Vorwaerts
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(6), Telerik.WinControls.UI.CommandBarButton).Text = "Rotate Clockwise"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(6), Telerik.WinControls.UI.CommandBarButton).ToolTipText = "Rotate Clockwise"
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(6), Telerik.WinControls.UI.CommandBarButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(1).GetChildAt(7), Telerik.WinControls.UI.CommandBarSeparator).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        DirectCast(Me.RadPdfViewerNavigator.GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(0).GetChildAt(2), Telerik.WinControls.UI.RadCommandBarOverflowButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'DruckenRadButton
        '
        Me.DruckenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DruckenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DruckenRadButton.Image = Global.NORROVIO.My.Resources.Resources.TelerikPrint
        Me.DruckenRadButton.Location = New System.Drawing.Point(599, 14)
        Me.DruckenRadButton.Name = "DruckenRadButton"
        Me.DruckenRadButton.Size = New System.Drawing.Size(116, 31)
        Me.DruckenRadButton.TabIndex = 81
        Me.DruckenRadButton.Text = "Drucken"
        '
        'StatusGroupBox
        '
        Me.StatusGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.StatusGroupBox.BackColor = System.Drawing.Color.White
        Me.StatusGroupBox.Controls.Add(Me.DruckenRadButton)
        Me.StatusGroupBox.Controls.Add(Me.NichtMehrAnzeigenCheckBox)
        Me.StatusGroupBox.Controls.Add(Me.SchließenButton)
        Me.StatusGroupBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusGroupBox.HeaderText = ""
        Me.StatusGroupBox.Location = New System.Drawing.Point(0, 538)
        Me.StatusGroupBox.Name = "StatusGroupBox"
        Me.StatusGroupBox.Size = New System.Drawing.Size(854, 57)
        Me.StatusGroupBox.TabIndex = 82
        '
        'PdfViewerTelerik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.SchließenButton
        Me.ClientSize = New System.Drawing.Size(854, 595)
        Me.Controls.Add(Me.PDFViewer)
        Me.Controls.Add(Me.RadPdfViewerNavigator)
        Me.Controls.Add(Me.StatusGroupBox)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(870, 633)
        Me.Name = "PdfViewerTelerik"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDFViewer"
        CType(Me.NichtMehrAnzeigenCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchließenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PDFViewer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPdfViewerNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DruckenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusGroupBox.ResumeLayout(False)
        Me.StatusGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NichtMehrAnzeigenCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents SchließenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents PDFViewer As Telerik.WinControls.UI.RadPdfViewer
    Friend WithEvents RadPdfViewerNavigator As Telerik.WinControls.UI.RadPdfViewerNavigator
    Friend WithEvents DruckenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents StatusGroupBox As Telerik.WinControls.UI.RadGroupBox
End Class
End Namespace
