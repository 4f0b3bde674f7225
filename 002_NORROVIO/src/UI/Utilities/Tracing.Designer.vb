Namespace UI.Utilities
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tracing
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Form overrides dispose to clean up the component list.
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
        Me.ContextMenu = New Telerik.WinControls.UI.RadContextMenu(Me.components)
        Me.AuswahlKopierenContextMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.AllesKopierenContextMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.Separator = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.LoeschenContextMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.ContextMenuManager = New Telerik.WinControls.UI.RadContextMenuManager()
        Me.LogRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New Telerik.WinControls.RadItem() {Me.AuswahlKopierenContextMenuItem, Me.AllesKopierenContextMenuItem, Me.Separator, Me.LoeschenContextMenuItem})
        '
        'AuswahlKopierenContextMenuItem
        '
        Me.AuswahlKopierenContextMenuItem.Name = "AuswahlKopierenContextMenuItem"
        Me.AuswahlKopierenContextMenuItem.Text = "Auswahl kopieren"
        '
        'AllesKopierenContextMenuItem
        '
        Me.AllesKopierenContextMenuItem.Name = "AllesKopierenContextMenuItem"
        Me.AllesKopierenContextMenuItem.Text = "Alles kopieren"
        '
        'Separator
        '
        Me.Separator.Name = "Separator"
        Me.Separator.Text = ""
        Me.Separator.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LoeschenContextMenuItem
        '
        Me.LoeschenContextMenuItem.Name = "LöschenContextMenuItem"
        Me.LoeschenContextMenuItem.Text = "Meldungen löschen"
        '
        'LogRichTextBox
        '
        Me.LogRichTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LogRichTextBox.Location = New System.Drawing.Point(12, 12)
        Me.LogRichTextBox.Name = "LogRichTextBox"
        Me.ContextMenuManager.SetRadContextMenu(Me.LogRichTextBox, Me.ContextMenu)
        Me.LogRichTextBox.ReadOnly = True
        Me.LogRichTextBox.Size = New System.Drawing.Size(950, 560)
        Me.LogRichTextBox.TabIndex = 0
        Me.LogRichTextBox.Text = ""
        '
        'Tracing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(974, 584)
        Me.Controls.Add(Me.LogRichTextBox)
        Me.KeyPreview = True
        Me.Name = "Tracing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tracing"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenu As Telerik.WinControls.UI.RadContextMenu
    Friend WithEvents AuswahlKopierenContextMenuItem As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents AllesKopierenContextMenuItem As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Separator As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents LoeschenContextMenuItem As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents ContextMenuManager As Telerik.WinControls.UI.RadContextMenuManager
    Friend WithEvents LogRichTextBox As System.Windows.Forms.RichTextBox
End Class
End Namespace
