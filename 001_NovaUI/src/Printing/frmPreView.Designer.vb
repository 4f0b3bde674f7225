Namespace Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPreView
	Inherits System.Windows.Forms.Form

	'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		components = New ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreView))
		PreviewControl = New C1.Win.C1Preview.C1PrintPreviewControl()
		ImageList = New ImageList(components)
		PanelNavigation = New Panel()
		ListViewNavigation = New ListView()
		DocumentTitle = New ColumnHeader()
		ToolStripNavigation = New ToolStrip()
		ToolStripLabel1 = New ToolStripLabel()
		txtNavigationFilter = New ToolStripTextBox()
		Splitter = New Splitter()
		CType(PreviewControl, ComponentModel.ISupportInitialize).BeginInit()
		CType(PreviewControl.PreviewPane, ComponentModel.ISupportInitialize).BeginInit()
		PreviewControl.SuspendLayout()
		PanelNavigation.SuspendLayout()
		ToolStripNavigation.SuspendLayout()
		SuspendLayout()
		'
		'PreviewControl
		'
		PreviewControl.AvailablePreviewActions = CType(1937243904, C1.Win.C1Preview.C1PreviewActionFlags)
		PreviewControl.Dock = DockStyle.Fill
		PreviewControl.Location = New Point(215, 0)
		PreviewControl.Name = "PreviewControl"
		PreviewControl.NavigationPanelVisible = False
		PreviewControl.PreviewPane.IntegrateExternalTools = True
		PreviewControl.PreviewPane.TabIndex = 0
		PreviewControl.Size = New Size(554, 575)
		PreviewControl.StatusBarVisible = False
		PreviewControl.TabIndex = 1
		PreviewControl.Text = "C1PrintPreviewControl1"
		PreviewControl.ToolBars.File.Open.Image = Global.Nova.UI.My.Resources.Resources.PreviewControl_ToolBars_File_Open_Image
		PreviewControl.ToolBars.File.Open.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.File.Open.Name = "btnFileOpen"
		PreviewControl.ToolBars.File.Open.Size = New Size(32, 22)
		PreviewControl.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
		PreviewControl.ToolBars.File.Open.ToolTipText = "Open File"
		PreviewControl.ToolBars.File.Open.Visible = False
		PreviewControl.ToolBars.File.PageSetup.Image = Global.Nova.UI.My.Resources.Resources.PreviewControl_ToolBars_File_PageSetup_Image
		PreviewControl.ToolBars.File.PageSetup.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.File.PageSetup.Name = "btnPageSetup"
		PreviewControl.ToolBars.File.PageSetup.Size = New Size(23, 22)
		PreviewControl.ToolBars.File.PageSetup.Tag = "C1PreviewActionEnum.PageSetup"
		PreviewControl.ToolBars.File.PageSetup.ToolTipText = "Page Setup"
		PreviewControl.ToolBars.File.PageSetup.Visible = False
		PreviewControl.ToolBars.File.Parameters.Image = CType(resources.GetObject("PreviewControl.ToolBars.File.Parameters.Image"), System.Drawing.Image)
		PreviewControl.ToolBars.File.Parameters.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.File.Parameters.Name = "btnParameters"
		PreviewControl.ToolBars.File.Parameters.Size = New Size(23, 22)
		PreviewControl.ToolBars.File.Parameters.Tag = "C1PreviewActionEnum.Parameters"
		PreviewControl.ToolBars.File.Parameters.ToolTipText = "Report Parameters"
		PreviewControl.ToolBars.File.Parameters.Visible = False
		PreviewControl.ToolBars.File.Print.Image = Global.Nova.UI.My.Resources.Resources.PreviewControl_ToolBars_File_Print_Image
		PreviewControl.ToolBars.File.Print.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.File.Print.Name = "btnPrint"
		PreviewControl.ToolBars.File.Print.Size = New Size(23, 22)
		PreviewControl.ToolBars.File.Print.Tag = "C1PreviewActionEnum.Print"
		PreviewControl.ToolBars.File.Print.ToolTipText = "Print"
		PreviewControl.ToolBars.File.Print.Visible = False
		PreviewControl.ToolBars.File.PrintLayout.Image = CType(resources.GetObject("PreviewControl.ToolBars.File.PrintLayout.Image"), System.Drawing.Image)
		PreviewControl.ToolBars.File.PrintLayout.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.File.PrintLayout.Name = "btnPrintLayout"
		PreviewControl.ToolBars.File.PrintLayout.Size = New Size(23, 22)
		PreviewControl.ToolBars.File.PrintLayout.Tag = "C1PreviewActionEnum.PrintLayout"
		PreviewControl.ToolBars.File.PrintLayout.ToolTipText = "Print Layout"
		PreviewControl.ToolBars.File.PrintLayout.Visible = False
		PreviewControl.ToolBars.File.Reflow.Image = Global.Nova.UI.My.Resources.Resources.PreviewControl_ToolBars_File_Reflow_Image
		PreviewControl.ToolBars.File.Reflow.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.File.Reflow.Name = "btnReflow"
		PreviewControl.ToolBars.File.Reflow.Size = New Size(23, 22)
		PreviewControl.ToolBars.File.Reflow.Tag = "C1PreviewActionEnum.Reflow"
		PreviewControl.ToolBars.File.Reflow.ToolTipText = "Reflow"
		PreviewControl.ToolBars.File.Reflow.Visible = False
		PreviewControl.ToolBars.File.Save.Image = Global.Nova.UI.My.Resources.Resources.PreviewControl_ToolBars_File_Save_Image
		PreviewControl.ToolBars.File.Save.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.File.Save.Name = "btnFileSave"
		PreviewControl.ToolBars.File.Save.Size = New Size(23, 22)
		PreviewControl.ToolBars.File.Save.Tag = "C1PreviewActionEnum.FileSave"
		PreviewControl.ToolBars.File.Save.ToolTipText = "Save File"
		PreviewControl.ToolBars.File.Save.Visible = False
		PreviewControl.ToolBars.File.Stop.Image = CType(resources.GetObject("PreviewControl.ToolBars.File.Stop.Image"), System.Drawing.Image)
		PreviewControl.ToolBars.File.Stop.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.File.Stop.Name = "btnStop"
		PreviewControl.ToolBars.File.Stop.Size = New Size(23, 22)
		PreviewControl.ToolBars.File.Stop.Tag = "C1PreviewActionEnum.Stop"
		PreviewControl.ToolBars.File.Stop.ToolTipText = "Stop"
		PreviewControl.ToolBars.File.Stop.Visible = False
		PreviewControl.ToolBars.Navigation.NavigationPane.Image = CType(resources.GetObject("PreviewControl.ToolBars.Navigation.NavigationPane.Image"), System.Drawing.Image)
		PreviewControl.ToolBars.Navigation.NavigationPane.ImageTransparentColor = Color.Magenta
		PreviewControl.ToolBars.Navigation.NavigationPane.Name = "btnNavigationPane"
		PreviewControl.ToolBars.Navigation.NavigationPane.Size = New Size(23, 22)
		PreviewControl.ToolBars.Navigation.NavigationPane.Tag = "C1PreviewActionEnum.NavigationPane"
		PreviewControl.ToolBars.Navigation.NavigationPane.ToolTipText = "Navigation Pane"
		PreviewControl.ToolBars.Navigation.NavigationPane.Visible = False
		PreviewControl.ToolBars.Navigation.ToolTipPageNo = Nothing
		PreviewControl.ToolBars.Search.CloseSearch.Image = CType(resources.GetObject("PreviewControl.ToolBars.Search.CloseSearch.Image"), System.Drawing.Image)
		PreviewControl.ToolBars.Search.CloseSearch.Name = "btnCloseSearch"
		PreviewControl.ToolBars.Search.CloseSearch.Size = New Size(23, 22)
		PreviewControl.ToolBars.Search.CloseSearch.Tag = "C1PreviewActionEnum.CloseSearch"
		PreviewControl.ToolBars.Search.CloseSearch.ToolTipText = "Close"
		PreviewControl.ToolBars.Search.CloseSearch.Visible = False
		PreviewControl.ToolBars.Search.MatchCase.Name = "btnMatchCase"
		PreviewControl.ToolBars.Search.MatchCase.Size = New Size(73, 22)
		PreviewControl.ToolBars.Search.MatchCase.Tag = "C1PreviewActionEnum.MatchCase"
		PreviewControl.ToolBars.Search.MatchCase.Text = "Match Case"
		PreviewControl.ToolBars.Search.MatchCase.ToolTipText = "Search with case sensitivity"
		PreviewControl.ToolBars.Search.MatchCase.Visible = False
		PreviewControl.ToolBars.Search.MatchWholeWord.Name = "btnMatchWholeWord"
		PreviewControl.ToolBars.Search.MatchWholeWord.Size = New Size(77, 22)
		PreviewControl.ToolBars.Search.MatchWholeWord.Tag = "C1PreviewActionEnum.MatchWholeWord"
		PreviewControl.ToolBars.Search.MatchWholeWord.Text = "Whole Word"
		PreviewControl.ToolBars.Search.MatchWholeWord.ToolTipText = "Match whole word only"
		PreviewControl.ToolBars.Search.MatchWholeWord.Visible = False
		PreviewControl.ToolBars.Search.SearchLabel.Name = "lblSearch"
		PreviewControl.ToolBars.Search.SearchLabel.Size = New Size(33, 22)
		PreviewControl.ToolBars.Search.SearchLabel.Tag = "C1PreviewActionEnum.SearchLabel"
		PreviewControl.ToolBars.Search.SearchLabel.Text = "Find:"
		PreviewControl.ToolBars.Search.SearchLabel.Visible = False
		PreviewControl.ToolBars.Search.SearchNext.Image = CType(resources.GetObject("PreviewControl.ToolBars.Search.SearchNext.Image"), System.Drawing.Image)
		PreviewControl.ToolBars.Search.SearchNext.Name = "btnSearchNext"
		PreviewControl.ToolBars.Search.SearchNext.Size = New Size(23, 22)
		PreviewControl.ToolBars.Search.SearchNext.Tag = "C1PreviewActionEnum.SearchNext"
		PreviewControl.ToolBars.Search.SearchNext.ToolTipText = "Search Next"
		PreviewControl.ToolBars.Search.SearchNext.Visible = False
		PreviewControl.ToolBars.Search.SearchPrevious.Image = CType(resources.GetObject("PreviewControl.ToolBars.Search.SearchPrevious.Image"), System.Drawing.Image)
		PreviewControl.ToolBars.Search.SearchPrevious.Name = "btnSearchPrevious"
		PreviewControl.ToolBars.Search.SearchPrevious.Size = New Size(23, 22)
		PreviewControl.ToolBars.Search.SearchPrevious.Tag = "C1PreviewActionEnum.SearchPrevious"
		PreviewControl.ToolBars.Search.SearchPrevious.ToolTipText = "Search Previous"
		PreviewControl.ToolBars.Search.SearchPrevious.Visible = False
		PreviewControl.ToolBars.Search.SearchText.Font = New Font("Segoe UI", 9.0F)
		PreviewControl.ToolBars.Search.SearchText.Name = "txtSearchText"
		PreviewControl.ToolBars.Search.SearchText.Size = New Size(200, 25)
		PreviewControl.ToolBars.Search.SearchText.Tag = "C1PreviewActionEnum.SearchText"
		PreviewControl.ToolBars.Search.SearchText.Visible = False
		'
		'ImageList
		'
		ImageList.ImageStream = My.Resources.Resources.ImageList_ImageStream
		ImageList.TransparentColor = Color.Transparent
		ImageList.Images.SetKeyName(0, "Drucker")
		ImageList.Images.SetKeyName(1, "DruckerAuswaehlen")
		ImageList.Images.SetKeyName(2, "PDF")
		'
		'PanelNavigation
		'
		PanelNavigation.Controls.Add(ListViewNavigation)
		PanelNavigation.Controls.Add(ToolStripNavigation)
		PanelNavigation.Dock = DockStyle.Left
		PanelNavigation.Location = New Point(0, 0)
		PanelNavigation.Name = "PanelNavigation"
		PanelNavigation.Size = New Size(215, 575)
		PanelNavigation.TabIndex = 2
		'
		'ListViewNavigation
		'
		ListViewNavigation.Columns.AddRange(New ColumnHeader() {DocumentTitle})
		ListViewNavigation.Dock = DockStyle.Fill
		ListViewNavigation.FullRowSelect = True
		ListViewNavigation.GridLines = True
		ListViewNavigation.HideSelection = False
		ListViewNavigation.Location = New Point(0, 25)
		ListViewNavigation.MultiSelect = False
		ListViewNavigation.Name = "ListViewNavigation"
		ListViewNavigation.Size = New Size(215, 550)
		ListViewNavigation.TabIndex = 1
		ListViewNavigation.UseCompatibleStateImageBehavior = False
		ListViewNavigation.View = View.Details
		'
		'DocumentTitle
		'
		DocumentTitle.Text = "Dokumenttitel"
		DocumentTitle.Width = 215
		'
		'ToolStripNavigation
		'
		ToolStripNavigation.Items.AddRange(New ToolStripItem() {ToolStripLabel1, txtNavigationFilter})
		ToolStripNavigation.Location = New Point(0, 0)
		ToolStripNavigation.Name = "ToolStripNavigation"
		ToolStripNavigation.Size = New Size(215, 25)
		ToolStripNavigation.TabIndex = 0
		ToolStripNavigation.Text = "ToolStrip1"
		'
		'ToolStripLabel1
		'
		ToolStripLabel1.Name = "ToolStripLabel1"
		ToolStripLabel1.Size = New Size(36, 22)
		ToolStripLabel1.Text = "Filter:"
		'
		'txtNavigationFilter
		'
		txtNavigationFilter.Font = New Font("Segoe UI", 9.0F)
		txtNavigationFilter.Name = "txtNavigationFilter"
		txtNavigationFilter.Size = New Size(110, 25)
		'
		'Splitter
		'
		Splitter.Location = New Point(215, 0)
		Splitter.Name = "Splitter"
		Splitter.Size = New Size(3, 575)
		Splitter.TabIndex = 3
		Splitter.TabStop = False
		'
		'frmPreView
		'
		AutoScaleDimensions = New SizeF(6.0!, 13.0!)
		AutoScaleMode = AutoScaleMode.Font
		ClientSize = New Size(769, 575)
		Controls.Add(Splitter)
		Controls.Add(PreviewControl)
		Controls.Add(PanelNavigation)
		Icon = My.Resources.Resources.Druck_Icon
		Name = "frmPreView"
		Text = "frmPreView"
		CType(PreviewControl.PreviewPane, ComponentModel.ISupportInitialize).EndInit()
		CType(PreviewControl, ComponentModel.ISupportInitialize).EndInit()
		PreviewControl.ResumeLayout(False)
		PreviewControl.PerformLayout()
		PanelNavigation.ResumeLayout(False)
		PanelNavigation.PerformLayout()
		ToolStripNavigation.ResumeLayout(False)
		ToolStripNavigation.PerformLayout()
		ResumeLayout(False)
	End Sub

	Friend WithEvents PreviewControl As C1.Win.C1Preview.C1PrintPreviewControl
	Friend WithEvents ImageList As ImageList
	Friend WithEvents PanelNavigation As Panel
	Friend WithEvents ListViewNavigation As ListView
	Friend WithEvents ToolStripNavigation As ToolStrip
	Friend WithEvents ToolStripLabel1 As ToolStripLabel
	Friend WithEvents txtNavigationFilter As ToolStripTextBox
	Friend WithEvents Splitter As Splitter
	Friend WithEvents DocumentTitle As ColumnHeader
End Class
End Namespace
