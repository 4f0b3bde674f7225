' A print preview window that wraps a preview control and adds its own toolbar. The toolbar prints
' all documents or only the current one, exports to PDF and selects a printer, and a filterable
' navigation list switches between several documents. Assigning Document or Documents rebuilds
' that toolbar through SetPrintToolStrip, and assigning Document, Documents or Report clears the
' printer-changed flag. ReadData then writes the printer button caption and tooltip from mPrinter
' and mReport. The shared flag mbChangeIntern silences the list's selection handler while code
' changes the list or the shown document. SetTranslations keeps a dictionary keyed by control or
' item name, and ReadData applies it again after it rewrites the German texts.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Reflection
Imports C1.C1Preview
Imports C1.C1Preview.Export

Imports PELNOVAN.Tools.Extensions
Imports Nova.UI.WindowList
Imports Nova.Utility

Namespace Printing
Partial Public Class frmPreView
	Implements IWindowList

#Region " Konstanten "
	''' <summary>
	''' These seven words serve twice: ReadData writes them into the printer button tooltip, and
	''' TranslateDruckerAuswaehlenButtonToolTip uses them as dictionary keys to replace them;
	''' Drucker is also an image key.
	''' </summary>
	Private Const Formular As String = "Formular"
	Private Const Drucker As String = "Drucker"

	Private Const Papierquelle As String = "Papierquelle"
	Private Const Ausrichtung As String = "Ausrichtung"
	Private Const Querformat As String = "Querformat"
	Private Const Hochformat As String = "Hochformat"
	Private Const Papiergroesse As String = "Papiergröße"

	''' <summary>
	''' Names both the printer button and its image; generic translation skips this name, because
	''' the button text holds a printer description and only its prefix (DruckerAuswaehlen or
	''' DruckerZuordnen) may be replaced.
	''' </summary>
	Private Const DruckerAuswaehlenControlName As String = "DruckerAuswaehlen"
	Private Const DruckerAuswaehlen As String = "Drucker auswählen"
	Private Const DruckerZuordnenControlName As String = "DruckerZuordnen"
	Private Const DruckerZuordnen As String = "Drucker zuordnen"

#End Region

#Region " Klassenvariablen "
	''' <summary>
	''' True while code itself changes the navigation list or the shown document, so
	''' ListViewNavigation_SelectedIndexChanged ignores those events instead of switching documents
	''' again.
	''' </summary>
	Private mbChangeIntern As Boolean
	Private mbShowPrintDialog As Boolean
	''' <summary>
	''' Set once the user confirms a printer through the printer button; while True, printing the
	''' whole collection keeps mPrinter for every document instead of each report's own settings.
	''' </summary>
	Private mbDruckerGeaendert As Boolean
	Private mbShowNavigation As Boolean = True
	Private mbCallOnAfterPrintOnPDFGenerating As Boolean = False
	''' <summary>
	''' Both point into the toolbar built by GetNOVAToolBar and are reassigned on each rebuild;
	''' mcmdDokumente is only created when the collection holds more than one document.
	''' </summary>
	Private mcmdDruckerAuswaehlen As ToolStripButton
	Private mcmdDokumente As ToolStripDropDownButton


	Private mDocumentCollection As New PrintDocumentCollection
	''' <summary>
	''' Printer settings for the next print and for the button caption; taken from Report, replaced
	''' by dialog results, and created with defaults by ReadData when still Nothing.
	''' </summary>
	Private mPrinter As System.Drawing.Printing.PrinterSettings
	Private mReport As ReportBase
	Private _translations As IDictionary(Of String, String)

#End Region

#Region " Events "
	''' <summary>
	''' Raised after the current document is printed or once after the whole collection is printed;
	''' PDF export does not raise it.
	''' </summary>
	Public Event DokumentPrinted As EventHandler
#End Region

#Region " Properties "
	''' <summary>
	''' When False, the printer button tooltip is cleared instead of translated.
	''' </summary>
	Public Property ShowDruckerAuswaehlenToolTip As Boolean

	Public Property NavigationPanel() As Boolean
		Get
			Return (Me.PreviewControl.NavigationPanelVisible)
		End Get
		Set(value As Boolean)
			Me.PreviewControl.NavigationPanelVisible = value
		End Set
	End Property

	Public Property StatusBar() As Boolean
		Get
			Return (Me.PreviewControl.StatusBarVisible)
		End Get
		Set(value As Boolean)
			Me.PreviewControl.StatusBarVisible = value
		End Set
	End Property

	Public Property TextSearchPanel() As Boolean
		Get
			Return (Me.PreviewControl.TextSearchPanelVisible)
		End Get
		Set(value As Boolean)
			Me.PreviewControl.TextSearchPanelVisible = value
		End Set
	End Property

	Overridable Property Document() As C1PrintDocument
		Get
			Return DirectCast(Me.PreviewControl.Document, C1PrintDocument)
		End Get
		Set(value As C1PrintDocument)
			mbDruckerGeaendert = False

			If (mDocumentCollection.Count > 0) Then
				' An empty collection accepts any document; otherwise only one of its members may
				' be shown.
				If (Not mDocumentCollection.Contains(value)) Then Throw New Exception("Dokument ist nicht in der Dokumentenauflistung vorhanden.")
			End If

			' A document mapped to a report also replaces Report, and with it mPrinter, by that
			' report's printer settings.
			If (ReportBase.ImplementsIReportMapping(value.[GetType]())) Then
				Report = DirectCast(value, IReportMapping).Report
			End If

			If (String.IsNullOrEmpty(value.DocumentInfo.Title)) Then
				WindowList.Title = "Druckvorschau"
			Else
				WindowList.Title = value.DocumentInfo.Title
			End If

			Me.PreviewControl.Document = value
			' Rebuilding after the document is set lets GetNOVAToolBar check the newly shown
			' document in the Dokumente drop-down.
			SetPrintToolStrip()
		End Set
	End Property

	Public Property Documents As PrintDocumentCollection
		Get
			Return mDocumentCollection
		End Get
		Set(value As PrintDocumentCollection)
			mbDruckerGeaendert = False
			' Set Documents before Document: the Document setter rejects documents missing from a
			' non-empty collection, and the rebuild here adds the multi-document buttons.
			mDocumentCollection = value
			SetPrintToolStrip()
		End Set
	End Property

	Public Property Report As ReportBase
		Get
			Return mReport
		End Get
		Set(value As ReportBase)
			mbDruckerGeaendert = False
			mReport = value
			' Any printer chosen earlier in this form is dropped in favour of the report's
			' settings.
			mPrinter = mReport.PrinterSettings
		End Set
	End Property

	Public Property ShowPrintDialog() As Boolean
		Get
			Return (mbShowPrintDialog)
		End Get
		Set(value As Boolean)
			mbShowPrintDialog = value
		End Set
	End Property

	Public Property ShowNavigation() As Boolean
		Get
			Return (mbShowNavigation)
		End Get
		Set(value As Boolean)
			mbShowNavigation = value
			' ReadDataNavigation still hides the panel when fewer than two documents exist,
			' whatever this says.
			PanelNavigation.Visible = value
		End Set
	End Property

	''' <summary>
	''' Sollen Methoden nach dem Ausdruck aufgerufen werden, welche nach dem Druck
	''' Daten in der Datenbank speichern?
	''' </summary>
	Public Property CallOnAfterPrintOnPDFGenerating() As Boolean
		Get
			Return mbCallOnAfterPrintOnPDFGenerating
		End Get
		Set(value As Boolean)
			mbCallOnAfterPrintOnPDFGenerating = value
		End Set
	End Property

	''' <summary>Eindeutiges Schlüsselwort zur Identifikation des Fensters in der Window-Liste.</summary>
	Public ReadOnly Property WindowList As Global.Nova.UI.WindowList.WindowList Implements IWindowList.WindowList
		Get
			Return mWindowList
		End Get
	End Property

	''' <summary>
	''' Registers the form under a group and default title; the Document setter later replaces the
	''' title.
	''' </summary>
	Private ReadOnly mWindowList As New Global.Nova.UI.WindowList.WindowList(Me, "Drucken", "Druckvorschau")
#End Region

#Region " Konstruktor "

	Public Sub New()
		' Starts True, so selection events raised while the designer builds the controls are
		' ignored; it is cleared when a handler or ReadDataNavigation finishes its Finally block.
		mbChangeIntern = True
		InitializeComponent()
		Me.ShowDruckerAuswaehlenToolTip = True
	End Sub

#End Region

#Region " Eigene Ereignisse "

	Private Sub frmPreView_Activated(sender As Object, e As EventArgs) _
	Handles Me.Activated

		' Each activation refreshes the printer caption and rebuilds the navigation list
		' unfiltered; any text in the filter box is not applied here.
		Me.ReadData()
		Me.ReadDataNavigation(Nothing)

	End Sub

	Private Sub frmPreView_FormClosing(sender As Object, e As FormClosingEventArgs) _
	Handles Me.FormClosing

		Try
			' Keeps the selection handler quiet while the items are removed.
			mbChangeIntern = True
			ListViewNavigation.Items.Clear()
		Finally
			mbChangeIntern = False
		End Try

	End Sub

	Private Sub cmdDrucken_Click(sender As Object, e As EventArgs)
		Try
			Cursor.Current = Cursors.WaitCursor

			' With a collection every document is printed with its own copy count; without one
			' only the shown document is printed, optionally after a dialog.
			If (mDocumentCollection.Count > 0) Then
				Dim savedPrinter As System.Drawing.Printing.PrinterSettings = mPrinter
				Dim savedCopies As Short = If(mPrinter Is Nothing, 1S, mPrinter.Copies)
				For Each doc As PrintDocument In mDocumentCollection

					' Unless the user chose a printer here, report-mapped documents print on their
					' report's settings; a plain document takes whatever mPrinter holds last, e.g.
					' for [A mapped, B plain], B prints on A's report printer.
					If Not mbDruckerGeaendert AndAlso
						ReportBase.ImplementsIReportMapping(doc.Document.[GetType]()) Then

						mPrinter = (DirectCast(doc.Document, IReportMapping)).Report.PrinterSettings
					End If

					' Copies are written onto the settings before each print; e.g. settings with 1
					' copy print doc with Copies 3 as 3, and savedCopies later writes 1 back onto
					' savedPrinter.
					mPrinter.Copies = doc.Copies
					Printing.PrintDocument.Print(mPrinter, doc.Document, True)
				Next
				mPrinter = savedPrinter
				If mPrinter IsNot Nothing Then mPrinter.Copies = savedCopies
				' Raised once for the batch, after the earlier printer and copy count are
				' restored.
				RaiseEvent DokumentPrinted(Me, New EventArgs())
			Else
				If (mbShowPrintDialog) Then
					Dim pd As New Windows.Forms.PrintDialog()
					With pd
						.UseEXDialog = True
						.AllowSomePages = True
						' The dialog starts from mPrinter; only OK replaces it and prints, Cancel
						' prints nothing.
						.PrinterSettings = mPrinter
					End With
					If (pd.ShowDialog() = DialogResult.OK) Then
						mPrinter = pd.PrinterSettings
						Me.PrintDocument()
					End If
				Else
					Me.PrintDocument()
				End If
			End If
		Catch ex As Exception
			Dim eh As [ExceptionHandler] = New [ExceptionHandler](ex)
			eh.Publish()
		Finally
			Cursor.Current = Cursors.[Default]
		End Try
	End Sub

	''' <summary>
	''' Prints only the shown document, never the collection; the button for it exists only with
	''' several documents.
	''' </summary>
	Private Sub cmdAktuellesDokumentDrucken_Click(sender As Object, e As EventArgs)
		Try
			Cursor.Current = Cursors.WaitCursor

			If (mbShowPrintDialog) Then
				Dim pd As New Windows.Forms.PrintDialog()
				With pd
					.UseEXDialog = True
					.AllowSomePages = True
					.PrinterSettings = mPrinter
				End With

				If (pd.ShowDialog = DialogResult.OK) Then
					mPrinter = pd.PrinterSettings
					Me.PrintDocument()
				End If
			Else
				Me.PrintDocument()
			End If

		Catch ex As Exception
			Dim eh As [ExceptionHandler] = New [ExceptionHandler](ex)
			eh.Publish()
		Finally
			Cursor.Current = Cursors.Default
		End Try
	End Sub

	Private Sub cmdCreatePDF_Click(sender As Object, e As EventArgs)
		Dim exporter As New PdfExporter
		Dim dlg As New SaveFileDialog
		Try
			' Documents implementing IGenerateWithNotepaper have GenerateWithNotepaper called
			' before the exporter takes the document.
			If ImplementsIGenerateWithNotepaper(Me.PreviewControl.Document.GetType) Then
				DirectCast(Me.PreviewControl.Document, IGenerateWithNotepaper).GenerateWithNotepaper()
			End If

			CType(exporter, Exporter).Document = Me.PreviewControl.Document

			Dim docInfo As DocumentInfo = CType(PreviewControl.Document, C1.C1Preview.C1PrintDocument).DocumentInfo
			If (docInfo.UserData.ContainsKey("ShowPDFOptions")) Then
				' Boolean.Parse accepts only "True" or "False", ignoring case and surrounding
				' spaces; other text throws, the catch block publishes it and nothing is exported.
				CType(exporter, Exporter).ShowOptions = Boolean.Parse(docInfo.UserData("ShowPDFOptions"))
			Else
				CType(exporter, Exporter).ShowOptions = True
			End If

			Dim pdfFileName As String

			If (docInfo.UserData.ContainsKey("PDFPathAndFileName")) Then
				' The stored path has no extension, ".pdf" is appended; a title instead has
				' invalid file name characters replaced, e.g. title "A/B: 1" gives "A-B- 1.pdf".
				pdfFileName = docInfo.UserData("PDFPathAndFileName") & ".pdf"
			Else
				pdfFileName = docInfo.Title & ".pdf"
				For Each c As Char In IO.Path.GetInvalidFileNameChars
					pdfFileName = pdfFileName.Replace(c, "-")
				Next
			End If

			Dim bShowSaveFileDialog As Boolean
			If (docInfo.UserData.ContainsKey("ShowPDFSaveFileDialog")) Then
				bShowSaveFileDialog = Boolean.Parse(docInfo.UserData("ShowPDFSaveFileDialog"))
			Else
				bShowSaveFileDialog = True
			End If

			' The folder of a preset path is created before the dialog opens, even if the user
			' then cancels or picks another place; a bare file name has an empty folder part and
			' is skipped.
			If Not String.IsNullOrEmpty(IO.Path.GetDirectoryName(pdfFileName)) AndAlso
				Not IO.Directory.Exists(IO.Path.GetDirectoryName(pdfFileName)) Then
				IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(pdfFileName))
			End If

			If bShowSaveFileDialog Then
				' The dialog must not insist on an existing file, since the export creates it.
				dlg.CheckFileExists = False
				dlg.CheckPathExists = False
				dlg.Filter = "Adobe PDF-Dateien (*.pdf)|*.pdf|Alle Dateien (*.*)|*.*"
				dlg.FileName = pdfFileName
				If (dlg.ShowDialog = DialogResult.OK) Then
					pdfFileName = dlg.FileName
				Else
					' Cancel leaves without exporting, without touching the clipboard and without
					' a message.
					Return
				End If
			End If
			CType(exporter, Exporter).Export(pdfFileName)
			' The full file name goes to the clipboard, which the message below tells the user.
			Clipboard.SetText(pdfFileName, TextDataFormat.Text)
			' OnAfterPrint runs only when the caller enabled CallOnAfterPrintOnPDFGenerating and
			' the document implements IOnAfterPrint.
			If Me.CallOnAfterPrintOnPDFGenerating AndAlso ImplementsIOnAfterPrint(Me.PreviewControl.Document.GetType) Then
				DirectCast(Me.PreviewControl.Document, IOnAfterPrint).OnAfterPrint()
			End If
			MsgBox("PDF erfolgreich nach [" & pdfFileName & "] exportiert. Der Name der Datei befindet sich in der Zwischenablage.", MsgBoxStyle.Information)
		Catch ex As Exception
			Dim eh As [ExceptionHandler] = New [ExceptionHandler](ex)
			eh.Publish()
		End Try
	End Sub

	Private Sub cmdDruckerAuswaehlen_Click(sender As Object, e As EventArgs)
		Dim pd As New Windows.Forms.PrintDialog()
		Try
			With pd
				.UseEXDialog = True
				' Page ranges are offered only when the print dialog is not normally shown, and
				' then not for report-mapped documents whose report is not ReportDBBased.
				If Not (mbShowPrintDialog) Then
					If ReportBase.ImplementsIReportMapping(Me.Document.[GetType]()) Then
						If TypeOf DirectCast(Me.Document, IReportMapping).Report Is ReportDBBased Then
							.AllowSomePages = True
						End If
					Else
						.AllowSomePages = True
					End If
				End If
				.PrinterSettings = mPrinter
				If (.ShowDialog() = DialogResult.OK) Then
					' Marks the choice so batch printing keeps this printer; report-mapped
					' documents get the settings written to their report and are generated again
					' with them.
					mbDruckerGeaendert = True
					mPrinter = .PrinterSettings
					If ReportBase.ImplementsIReportMapping(Me.Document.[GetType]()) Then
						DirectCast(Me.Document, IReportMapping).Report.PrinterSettings = mPrinter
						Me.Document().Generate()
					End If
				End If
			End With
			' Runs after Cancel too, so the caption always matches mPrinter.
			Me.ReadData()
		Catch ex As Exception
			Dim eh As [ExceptionHandler] = New [ExceptionHandler](ex)
			eh.Publish()
		End Try
	End Sub

	Private Sub mnuDokumentItem_Click(sender As Object, e As EventArgs)
		Try
			Cursor.Current = Cursors.WaitCursor
			Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
			Dim dropDown As ToolStripDropDownButton = DirectCast(item.OwnerItem, ToolStripDropDownButton)
			For Each ddi As ToolStripMenuItem In dropDown.DropDownItems
				ddi.Checked = False
			Next

			' The index is computed from the collection; e.g. the third of five documents gives
			' "Dokumente 3/5".
			Dim dropDownText As String = "Dokumente " & (mDocumentCollection.IndexOf(DirectCast(item.Tag, PrintDocument)) + 1) & "/" & mDocumentCollection.Count
			item.Checked = True
			' This setter rebuilds the toolbar, so the Text below lands on the new drop-down,
			' whose caption starts at "1/n".
			Me.Document = DirectCast(item.Tag, PrintDocument).Document
			mcmdDokumente.Text = dropDownText
			' Set before the list selection changes so the list's handler does not react.
			mbChangeIntern = True

			For Each li As ListViewItem In ListViewNavigation.Items
				If (Object.ReferenceEquals(li.Tag, item.Tag)) Then
					li.Selected = True
				Else
					li.Selected = False
				End If
			Next

			Me.ReadData()
		Catch ex As Exception
			Dim eh As [ExceptionHandler] = New [ExceptionHandler](ex)
			eh.Publish()
		Finally
			mbChangeIntern = False
			Cursor.Current = Cursors.[Default]
		End Try
	End Sub

	Private Sub txtNavigationFilter_TextChanged(sender As Object, e As EventArgs) _
	Handles txtNavigationFilter.TextChanged
		Cursor.Current = Cursors.WaitCursor
		' Every keystroke rebuilds the list with titles containing the text, ignoring case.
		Me.ReadDataNavigation(txtNavigationFilter.Text)
		Cursor.Current = Cursors.Default
	End Sub

	Private Sub ListViewNavigation_SelectedIndexChanged(sender As Object, e As EventArgs) _
	Handles ListViewNavigation.SelectedIndexChanged
		' Selections made by code are ignored; the flag also covers the toolbar rebuild and list
		' changes done by the Document setter.
		If Not mbChangeIntern Then
			Try
				mbChangeIntern = True
				If (ListViewNavigation.SelectedItems.Count > 0) Then
					' Only the first selected item counts.
					Dim SelectedItem As PrintDocument = DirectCast(ListViewNavigation.SelectedItems(0).Tag, PrintDocument)
					Me.Document = SelectedItem.Document
					' Caption and checks go to the drop-down just rebuilt by the Document setter.
					mcmdDokumente.Text = "Dokumente " & (mDocumentCollection.IndexOf(SelectedItem) + 1) & "/" & mDocumentCollection.Count
					For Each ddi As ToolStripMenuItem In mcmdDokumente.DropDownItems
						ddi.Checked = (Object.ReferenceEquals(ddi.Tag, SelectedItem))
					Next
					Me.ReadData()
				End If
			Finally
				mbChangeIntern = False
			End Try
		End If
	End Sub

	Private Sub ListViewNavigation_SizeChanged(sender As Object, e As EventArgs) _
	Handles ListViewNavigation.SizeChanged
		' The single column fills the list width less a fixed 8 pixel margin.
		ListViewNavigation.Columns(0).Width = (ListViewNavigation.Size.Width - 8)
	End Sub

	''' <summary>
	''' Depth-first: children first, then a tool strip's items, then the control's own Text; the
	''' printer button's name is skipped.
	''' </summary>
	Private Sub TranslateControlsRecursive(control As Control)
		For Each childControl As Control In control.Controls
			TranslateControlsRecursive(childControl)
		Next

		If TypeOf control Is ToolStrip Then
			TranslateToolStripItems(control)
		End If

		If control.Name <> DruckerAuswaehlenControlName Then
			TranslateControl(control)
		End If
	End Sub

	Private Sub TranslateToolStripItems(control As Control)
		Dim toolStrip = DirectCast(control, ToolStrip)
		For Each item As ToolStripItem In toolStrip.Items
			If ItemHasDropdown(item) Then TranslateDropDownItems(item)

			' The printer button is skipped here; its caption carries the printer description and
			' is translated only by replacing its prefix.
			If item.Name <> DruckerAuswaehlenControlName Then TranslateItem(item)
		Next
	End Sub

	''' <summary>
	''' Only one level of drop-down items is visited; deeper sub-menus are left as they are.
	''' </summary>
	Private Sub TranslateDropDownItems(dropDownItem As ToolStripItem)
		Dim dropDownparent = DirectCast(dropDownItem, ToolStripDropDownItem)
		For Each item As ToolStripItem In dropDownparent.DropDown.Items
			TranslateItem(item)
		Next
	End Sub

	Private Function ItemHasDropdown(item As ToolStripItem) As Boolean
		Return TypeOf item Is ToolStripDropDownButton OrElse TypeOf item Is ToolStripSplitButton
	End Function

	Private Sub TranslateItem(item As ToolStripItem)
		If Not String.IsNullOrEmpty(item.ToolTipText) Then
			' Tooltips are looked up by item name and keep their text when no entry exists.
			item.ToolTipText = _translations.GetValueOrDefault(item.Name, item.ToolTipText)
		End If

		If Not String.IsNullOrEmpty(item.Text) Then
			' Items without a Name use their Tag text as key.
			Dim lookupKey = If(String.IsNullOrEmpty(item.Name), item.Tag?.ToString(), item.Name)
			Dim translatedText As String = _translations.GetValueOrDefault(lookupKey)
			If Not String.IsNullOrEmpty(translatedText) Then
				' The page label keeps its numbers and only "of" is replaced, e.g. "1 of 5" with
				' "von" gives "1 von 5".
				If item.Name = "lblOfPages" Then
					item.Text = item.Text.Replace("of", translatedText)
				Else
					item.Text = translatedText
				End If
			End If
		End If
	End Sub

	Private Sub TranslateControl(control As Control)
		If Not String.IsNullOrEmpty(control.Name) Then
			' A missing key keeps the current text.
			control.Text = _translations.GetValueOrDefault(control.Name, control.Text)
		End If
	End Sub
#End Region

	Public Sub SetTranslations(translations As Dictionary(Of String, String))
		' The dictionary is kept, so ReadData can apply it again after it rewrites the printer
		' button texts.
		_translations = translations.Check4ArgumentNull(NameOf(translations), Nothing)

		' After a later toolbar rebuild only the printer button is translated again, through
		' ReadData.
		TranslateDruckerAuswaehlenButton()
		TranslateControlsRecursive(PreviewControl)
	End Sub

	Private Sub TranslateDruckerAuswaehlenButton()
		' Finds the item by name in the current NOVA toolbar but edits mcmdDruckerAuswaehlen,
		' which GetNOVAToolBar sets to that same item.
		For Each item As ToolStripItem In GetToolStrip("ToolStripNOVA").Items
			If item.Name = DruckerAuswaehlenControlName Then
				TranslateDruckerAuswaehlenButtonText()

				If Me.ShowDruckerAuswaehlenToolTip Then
					TranslateDruckerAuswaehlenButtonToolTip()
				Else
					mcmdDruckerAuswaehlen.ToolTipText = ""
				End If
			End If
		Next
	End Sub

#Region " Hilfsfunktionen "
	''' <summary>
	''' Initials the setting of the print toolstrip.
	''' </summary>
	Private Sub SetPrintToolStrip()
		' Starts as the left margin and adds each strip's width, so the strips sit side by side;
		' e.g. widths 100 and 80 place them at x 3, 103 and then 183.
		Dim separatorWidth As Integer = 3
		Dim behindTheToolStrip As New List(Of ToolStrip)

		Dim toolStripStart As ToolStrip = GetToolStrip("ToolStripNOVA")
		If (toolStripStart IsNot Nothing) Then
			' The old bar's menu items are detached and disposed before the bar itself is removed
			' and disposed.
			Me.ClearDokumenteMenueDropDownItems()
			Me.PreviewControl.TopToolStripPanel.Controls.Remove(toolStripStart)
			toolStripStart.Dispose()
		End If
		toolStripStart = Me.GetNOVAToolBar()
		Me.PreviewControl.TopToolStripPanel.Controls.Add(toolStripStart)
		' Index 0 puts the NOVA bar first in the panel.
		Me.PreviewControl.TopToolStripPanel.Controls.SetChildIndex(toolStripStart, 0)

		' The four standard strips move to the row below the NOVA bar.
		Dim lastPoint As Integer = toolStripStart.Height


		For Each ts As ToolStrip In {GetToolStrip("pageStrip"), GetToolStrip("navigationStrip"), GetToolStrip("zoomStrip"),
			GetToolStrip("textStrip")
		}
			ts.Location = New Point(separatorWidth, lastPoint)
			separatorWidth += ts.Size.Width
		Next
	End Sub

	''' <summary>
	''' Returniert die Kopfleiste mit NOVA zusätzlichen Elementen. Sie besteht aus einer
	''' 'Drucken'-Schaltfläche, der 'Drucker auswählen...'-Schaltfläche und der
	''' 'Dokumente'-Schaltfläche (zum Umschalten, wenn es mehrere Documente vorhanden sind.
	''' </summary>
	Protected Overridable Function GetNOVAToolBar() As ToolStrip
		' An override must keep the name ToolStripNOVA, or the old bar is never found and removed,
		' and must set mcmdDruckerAuswaehlen, which ReadData writes to.
		Dim tb As New ToolStrip()
		Dim cmdPrint As New ToolStripButton()
		Dim cmdPrintCurrent As New ToolStripButton()
		Dim cmdSetup As New ToolStripButton()
		Dim cmdCreatePdf As New ToolStripButton()

		tb.Dock = DockStyle.None
		tb.Location = New Point(3, 0)
		tb.Name = "ToolStripNOVA"
		tb.TabIndex = 0

		cmdPrint.DisplayStyle = ToolStripItemDisplayStyle.Image
		cmdPrint.Image = ImageList.Images(Drucker)
		cmdPrint.ImageTransparentColor = Color.Magenta
		cmdPrint.Name = "Drucken"
		cmdPrint.Text = "Drucken"
		AddHandler cmdPrint.Click, AddressOf cmdDrucken_Click
		tb.Items.Add(cmdPrint)

		' Print-current and the Dokumente drop-down appear only with more than one document.
		If (mDocumentCollection.Count > 1) Then
			cmdPrintCurrent.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
			cmdPrintCurrent.Image = ImageList.Images(Drucker)
			cmdPrintCurrent.ImageTransparentColor = Color.Magenta
			cmdPrintCurrent.Name = "AktuellesDokumentDrucken"
			cmdPrintCurrent.Text = "Aktuelles Dokument Drucken"
			AddHandler cmdPrintCurrent.Click, AddressOf cmdAktuellesDokumentDrucken_Click
			tb.Items.Add(cmdPrintCurrent)

			mcmdDokumente = New System.Windows.Forms.ToolStripDropDownButton()
			mcmdDokumente.DisplayStyle = ToolStripItemDisplayStyle.Text
			' The caption always starts at 1 even if another entry is checked; the switching
			' handlers overwrite it after each rebuild.
			mcmdDokumente.Text = "Dokumente 1/" & mDocumentCollection.Count

			For Each doc As PrintDocument In mDocumentCollection
				Dim newItem As New ToolStripMenuItem
				newItem.Text = doc.Document.DocumentInfo.Title
				newItem.Tag = doc

				' Compared by reference with the shown document; from the Document setter the new
				' document is already on the control.
				If Object.ReferenceEquals(doc.Document, Me.Document) Then newItem.Checked = True

				mcmdDokumente.DropDownItems.Add(newItem)
				AddHandler newItem.Click, AddressOf mnuDokumentItem_Click
			Next

			tb.Items.Add(mcmdDokumente)
		End If

		cmdCreatePdf.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
		cmdCreatePdf.Image = ImageList.Images("PDF")
		cmdCreatePdf.ImageTransparentColor = Color.Magenta
		cmdCreatePdf.Name = "CreatePdf"
		cmdCreatePdf.Text = "PDF erzeugen"
		AddHandler cmdCreatePdf.Click, AddressOf cmdCreatePDF_Click
		tb.Items.Add(cmdCreatePdf)

		cmdSetup.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
		cmdSetup.Image = ImageList.Images(DruckerAuswaehlenControlName)
		cmdSetup.ImageTransparentColor = Color.Magenta
		cmdSetup.Name = DruckerAuswaehlenControlName
		cmdSetup.Text = DruckerAuswaehlen
		AddHandler cmdSetup.Click, AddressOf cmdDruckerAuswaehlen_Click
		tb.Items.Add(cmdSetup)
		' Kept so ReadData and the translation routines can rewrite caption and tooltip.
		mcmdDruckerAuswaehlen = cmdSetup

		Return tb
	End Function

	Private Sub TranslateDruckerAuswaehlenButtonText()
		' Config-based reports use the Zuordnen prefix, all others and no report the Auswaehlen
		' prefix, matching ReadData; only the prefix changes, e.g. "Drucker auswählen (X)" with
		' "Select printer" gives "Select printer (X)".
		If mReport Is Nothing OrElse Not TypeOf mReport Is ReportConfigBased Then
			Dim caption = _translations.GetValueOrDefault(DruckerAuswaehlenControlName)

			If Not String.IsNullOrEmpty(caption) Then
				mcmdDruckerAuswaehlen.Text = mcmdDruckerAuswaehlen.Text.Replace(DruckerAuswaehlen, caption)
			End If
		Else
			Dim caption = _translations.GetValueOrDefault(DruckerZuordnenControlName)

			If Not String.IsNullOrEmpty(caption) Then
				mcmdDruckerAuswaehlen.Text = mcmdDruckerAuswaehlen.Text.Replace(DruckerZuordnen, caption)
			End If
		End If
	End Sub

	Private Sub TranslateDruckerAuswaehlenButtonToolTip()
		' Each German label is replaced inside the lines ReadData built, e.g. "Drucker:" keeps its
		' colon and tabs around the translated word.
		mcmdDruckerAuswaehlen.ToolTipText = mcmdDruckerAuswaehlen.ToolTipText.Replace(Formular, _translations.GetValueOrDefault(Formular))
		mcmdDruckerAuswaehlen.ToolTipText = mcmdDruckerAuswaehlen.ToolTipText.Replace(Drucker, _translations.GetValueOrDefault(Drucker))
		mcmdDruckerAuswaehlen.ToolTipText = mcmdDruckerAuswaehlen.ToolTipText.Replace(Papierquelle, _translations.GetValueOrDefault(Papierquelle))
		mcmdDruckerAuswaehlen.ToolTipText = mcmdDruckerAuswaehlen.ToolTipText.Replace(Ausrichtung, _translations.GetValueOrDefault(Ausrichtung))
		mcmdDruckerAuswaehlen.ToolTipText = mcmdDruckerAuswaehlen.ToolTipText.Replace(Querformat, _translations.GetValueOrDefault(Querformat))
		mcmdDruckerAuswaehlen.ToolTipText = mcmdDruckerAuswaehlen.ToolTipText.Replace(Hochformat, _translations.GetValueOrDefault(Hochformat))
		mcmdDruckerAuswaehlen.ToolTipText = mcmdDruckerAuswaehlen.ToolTipText.Replace(Papiergroesse, _translations.GetValueOrDefault(Papiergroesse))
	End Sub

	''' <summary>
	''' Liest die benötigten Daten der Datenquelle ein.
	''' </summary>
	Private Sub ReadData()
		If (mPrinter Is Nothing) Then
			' Created with defaults on first need, so caption and tooltip always have a printer to
			' describe.
			mPrinter = New System.Drawing.Printing.PrinterSettings()
		End If

		If (mReport Is Nothing) Then
			' Caption form is "<prefix> (<printer description>)"; a report supplies its own
			' description from mPrinter.
			mcmdDruckerAuswaehlen.Text = String.Format("{0} (", DruckerAuswaehlen) & ReportBase.PrinterSettings2String(mPrinter) & ")"
		Else
			If (TypeOf mReport Is ReportConfigBased) Then
				mcmdDruckerAuswaehlen.Text = String.Format("{0} (", DruckerZuordnen) & mReport.ToString(mPrinter) & ")"
			Else
				mcmdDruckerAuswaehlen.Text = String.Format("{0} (", DruckerAuswaehlen) & mReport.ToString(mPrinter) & ")"
			End If
		End If
		If (Me.Report IsNot Nothing) Then
			' One tab-aligned line per setting, separated by newlines; the Formular line appears
			' only with a report.
			mcmdDruckerAuswaehlen.ToolTipText = "Formular:" & vbTab & Me.Report.Report & vbNewLine
		Else
			mcmdDruckerAuswaehlen.ToolTipText = ""
		End If
		mcmdDruckerAuswaehlen.ToolTipText += "Drucker:" & vbTab & vbTab & mPrinter.PrinterName & vbNewLine
		mcmdDruckerAuswaehlen.ToolTipText += "Papierquelle:" + vbTab + mPrinter.DefaultPageSettings.PaperSource.SourceName & vbNewLine & "Papiergröße:" & vbTab + mPrinter.DefaultPageSettings.PaperSize.PaperName & vbNewLine
		If (mPrinter.DefaultPageSettings.[Landscape]) Then
			mcmdDruckerAuswaehlen.ToolTipText += "Ausrichtung:" & vbTab & "Querformat"
		Else
			mcmdDruckerAuswaehlen.ToolTipText += "Ausrichtung:" & vbTab & "Hochformat"
		End If

		' The texts were just rebuilt in German, so a stored dictionary is applied again each
		' time.
		If (_translations IsNot Nothing) Then
			TranslateDruckerAuswaehlenButton()
		End If
	End Sub

	''' <summary>
	''' Liest die Daten für die Navigation ein.
	''' </summary>
	Private Sub ReadDataNavigation(pstrFilter As String)
		' The navigation panel shows only with two or more documents.
		If mDocumentCollection Is Nothing OrElse mDocumentCollection.Count < 2 Then
			PanelNavigation.Visible = False
		Else
			Try
				mbChangeIntern = True
				PanelNavigation.Visible = mbShowNavigation
				ClearListViewNavigationItems()

				Dim documents As IEnumerable(Of PrintDocument)
				If String.IsNullOrEmpty(pstrFilter) Then
					documents = mDocumentCollection
				Else
					' Substring match on the title in the current culture ignoring case, e.g.
					' filter "rech" keeps "Rechnung 5".
					documents = mDocumentCollection.Where(Function(doc) doc.Document.DocumentInfo.Title.IndexOf(pstrFilter, StringComparison.CurrentCultureIgnoreCase) > -1)
				End If

				For Each doc As PrintDocument In documents
					Dim li As ListViewItem = ListViewNavigation.Items.Add(doc.Document.DocumentInfo.Title)
					li.Tag = doc
					' The shown document stays selected; mbChangeIntern keeps the handler from
					' reacting.
					If Object.ReferenceEquals(doc.Document, Me.Document) Then li.Selected = True
				Next
			Finally
				mbChangeIntern = False
			End Try
		End If
	End Sub

	''' <summary>Holt das ToolStrip von der ToolStrip-Leiste anhand des Namens.</summary>
	Private Function GetToolStrip(pstrName As String) As ToolStrip
		' Every control in the top panel is treated as a ToolStrip; returns the first one with the
		' name, or Nothing.
		For Each ts As ToolStrip In Me.PreviewControl.TopToolStripPanel.Controls
			If ts.Name = pstrName Then Return ts
		Next
		Return Nothing
	End Function

	Private Function ImplementsIOnAfterPrint(pType As System.Type) As Boolean
		' GetInterfaces also lists interfaces inherited from base types, so those count too.
		Dim types() As Type = pType.GetInterfaces()
		For Each type As Type In types
			If type.Equals(GetType(IOnAfterPrint)) Then
				Return True
			End If
		Next

		Return False
	End Function

	Private Function ImplementsIGenerateWithNotepaper(pType As System.Type) As Boolean
		Dim types() As Type = pType.GetInterfaces()
		For Each type As Type In types
			If type.Equals(GetType(IGenerateWithNotepaper)) Then
				Return True
			End If
		Next

		Return False
	End Function
	''' <summary>
	''' Gibt das aktuelle Dokument auf dem mit dem aktuellen Drucker aus.
	''' </summary>
	Private Sub PrintDocument()
		' Prints the shown document on mPrinter as it stands, then raises DokumentPrinted.
		Printing.PrintDocument.Print(mPrinter, Me.Document, False)
		RaiseEvent DokumentPrinted(Me, New EventArgs())
	End Sub

	''' <summary>
	''' Entfernt sämtliche Einträge der Navigationsliste.
	''' </summary>
	Protected Sub ClearListViewNavigationItems()
		For Each item As ListViewItem In ListViewNavigation.Items
			' Tags are cleared first so the removed items no longer hold PrintDocument objects.
			item.Tag = Nothing
		Next

		ListViewNavigation.Items.Clear()
	End Sub

	''' <summary>
	''' Entfernt sämtliche Menüelemente.
	''' </summary>
	Protected Sub ClearDokumenteMenueDropDownItems()
		If (mcmdDokumente IsNot Nothing) Then
			' ToArray takes a snapshot, because items are removed from the same collection inside
			' the loop.
			For Each tsi As ToolStripItem In mcmdDokumente.DropDownItems.OfType(Of ToolStripItem).ToArray()
				mcmdDokumente.DropDownItems.Remove(tsi)
				tsi.Tag = Nothing
				tsi.Dispose()
			Next
		End If
	End Sub
#End Region

End Class
End Namespace
