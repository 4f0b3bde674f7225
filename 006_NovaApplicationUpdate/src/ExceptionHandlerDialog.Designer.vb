#Region " Windows Form Designer generated code "

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class ExceptionHandlerDialog
    Inherits Nova.ApplicationUpdate.BaseDialog

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExceptionHandlerDialog))
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.ImageListToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.DropDown = New System.Windows.Forms.ContextMenu
        Me.mnuSend = New System.Windows.Forms.MenuItem
        Me.mnuMail = New System.Windows.Forms.MenuItem
        Me.mnuInternet = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuSaveAsFile = New System.Windows.Forms.MenuItem
        Me.ToolBar = New System.Windows.Forms.ToolBar
        Me.btnOptions = New System.Windows.Forms.ToolBarButton
        Me.btnPrint = New System.Windows.Forms.ToolBarButton
        Me.SuspendLayout()
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.BackColor = System.Drawing.Color.Gainsboro
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessage.Location = New System.Drawing.Point(128, 88)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(368, 256)
        Me.txtMessage.TabIndex = 28
        Me.txtMessage.Text = "txtMessage"
        '
        'ImageListToolbar
        '
        Me.ImageListToolbar.ImageStream = CType(resources.GetObject("ImageListToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListToolbar.Images.SetKeyName(0, "")
        Me.ImageListToolbar.Images.SetKeyName(1, "")
        Me.ImageListToolbar.Images.SetKeyName(2, "")
        Me.ImageListToolbar.Images.SetKeyName(3, "")
        Me.ImageListToolbar.Images.SetKeyName(4, "")
        Me.ImageListToolbar.Images.SetKeyName(5, "")
        Me.ImageListToolbar.Images.SetKeyName(6, "")
        '
        'DropDown
        '
        Me.DropDown.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSend, Me.mnuPrint, Me.mnuSaveAsFile})
        '
        'mnuSend
        '
        Me.mnuSend.Index = 0
        Me.mnuSend.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMail, Me.mnuInternet})
        Me.mnuSend.Text = "Senden"
        '
        'mnuMail
        '
        Me.mnuMail.Index = 0
        Me.mnuMail.Text = "e-Mail"
        '
        'mnuInternet
        '
        Me.mnuInternet.Index = 1
        Me.mnuInternet.Text = "Internet"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 1
        Me.mnuPrint.Text = "Drucken"
        '
        'mnuSaveAsFile
        '
        Me.mnuSaveAsFile.Index = 2
        Me.mnuSaveAsFile.Text = "Als Datei speichern"
        '
        'ToolBar
        '
        Me.ToolBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnOptions, Me.btnPrint})
        Me.ToolBar.ButtonSize = New System.Drawing.Size(100, 22)
        Me.ToolBar.Divider = False
        Me.ToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar.DropDownArrows = True
        Me.ToolBar.ImageList = Me.ImageListToolbar
        Me.ToolBar.Location = New System.Drawing.Point(125, 353)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.ShowToolTips = True
        Me.ToolBar.Size = New System.Drawing.Size(184, 26)
        Me.ToolBar.TabIndex = 29
        Me.ToolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.ToolBar.Wrappable = False
        '
        'btnOptions
        '
        Me.btnOptions.DropDownMenu = Me.DropDown
        Me.btnOptions.ImageIndex = 2
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.btnOptions.Text = "&Optionen"
        '
        'btnPrint
        '
        Me.btnPrint.ImageIndex = 0
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Text = "&Drucken"
        '
        'ExceptionHandlerDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(498, 383)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.ToolBar)
        Me.Name = "ExceptionHandlerDialog"
        Me.Controls.SetChildIndex(Me.ToolBar, 0)
        Me.Controls.SetChildIndex(Me.txtMessage, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents ImageListToolbar As System.Windows.Forms.ImageList
    Friend WithEvents DropDown As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMail As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInternet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveAsFile As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents btnOptions As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
End Class
#End Region
