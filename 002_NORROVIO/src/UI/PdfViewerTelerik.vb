' Shows a PDF in a Telerik viewer, either for normal browsing or, when _meldungsmodus is True,
' pinned to the page in SeitenZahl. The constructor attaches the search-box and language-change
' handlers, and PdfViewerTelerik_Disposed removes them. Me_Load loads Dokument and configures the
' controls. The DocumentLoaded handlers and Me_Shown then move to SeitenZahl, and setting
' SeitenZahl moves there as well. Closing hides the form and writes the current page back into
' SeitenZahl, so a reused instance reopens where it was left.
Imports System.ComponentModel
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.UI.Common
Imports System.Windows
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.Windows.Documents.Fixed.Model
Imports Telerik.Windows.Documents.Fixed.Model.ColorSpaces
Imports Telerik.Windows.Documents.Fixed.Search
Namespace UI
Public Class PdfViewerTelerik
    Inherits NorrovioForm

    ''' <summary>
    ''' When True, the mouse wheel and navigation keys jump back to SeitenZahl, and the navigator,
    ''' the print button and the vertical scrollbar are hidden.
    ''' </summary>
    Private ReadOnly _meldungsmodus As Boolean
    Private ReadOnly _formTextSprachCode  As String
    Private _seitenzahl As Integer?
    Private _toolTipsTranslations As List(Of String)
    Public Sub New(zeigeCheckBox As Boolean, meldungsmodus As Boolean, dokument As String, formTextSprachCode As String)
        InitializeComponent()
        Me._meldungsmodus = meldungsmodus
        Me._formTextSprachCode = formTextSprachCode
        ' The handler sits on the inner TextBoxItem so it gets the raw Enter key of the
        ' navigator's search box.
        AddHandler RadPdfViewerNavigator.SearchTextBox.TextBoxElement.TextBoxItem.KeyDown, AddressOf SearchTextBoxItem_KeyDown
        AddHandler Application.SpracheGeändert, AddressOf SetTranslations
        ' The path is only stored here; Me_Load loads it.
        Me.Dokument = dokument
        NichtMehrAnzeigenCheckBox.Visible = zeigeCheckBox
        SetTranslations()
    End Sub

    Public Property SeitenZahl As Integer?
        Get
            Return Me._seitenzahl
        End Get
        Set(ByVal value As Integer?)
            Me._seitenzahl = value
            ' Assigning a page moves the viewer there at once. Assigning Nothing leaves the view
            ' unchanged.
            NavigateToCurrentPage()
        End Set
    End Property

    Public Property Dokument As String

    Private Sub RadPdfViewerNavigator_ToolTipTextNeeded(sender As Object, e As ToolTipTextNeededEventArgs) Handles RadPdfViewerNavigator.ToolTipTextNeeded
        ' Every non-blank tooltip is blanked, so the navigator shows no tooltips.
        If String.IsNullOrWhiteSpace(e.ToolTipText) = False Then e.ToolTipText = ""
    End Sub

    Private Sub PDFViewer_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PDFViewer.MouseWheel
        If Me._meldungsmodus Then
            ' In this mode any wheel scroll is undone by jumping back to SeitenZahl, which keeps
            ' the pinned page fixed.
            Me.PDFViewer.PdfViewerElement.GoToPage(Me.SeitenZahl.Value)
        End If
    End Sub

    Private Sub PDFViewer_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles PDFViewer.KeyDown
        If Me._meldungsmodus Then
            If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.PageUp _
            OrElse e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Home Then
                Me.PDFViewer.PdfViewerElement.GoToPage(Me.SeitenZahl.Value)
            End If
        End If
    End Sub

    Private Sub SearchTextBoxItem_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' A search runs only on Enter with non-empty text, and the hit is selected only when Find
        ' returns a result. The selection uses the translucent red set in Me_Load.
        If e.KeyData = Keys.Enter AndAlso Not String.IsNullOrEmpty(RadPdfViewerNavigator.SearchTextBox.Text) Then
            Dim result As SearchResult = PDFViewer.PdfViewerElement.Find(RadPdfViewerNavigator.SearchTextBox.Text)
            If result.Result IsNot Nothing Then PDFViewer.PdfViewerElement.Select(result)
        End If
    End Sub

    Private Sub SchließenButton_Click(sender As Object, e As EventArgs) Handles SchließenButton.Click
        Me.Close()
    End Sub

    Private Sub DruckenRadButton_Click(sender As Object, e As EventArgs) Handles DruckenRadButton.Click
        Cursor.Current = Cursors.WaitCursor
        PDFViewer.PrintScalePageToPaperSize = True
        Dim RadPrintDocument As New RadPrintDocument
        ' Zero margins combined with PrintScalePageToPaperSize let each page fill the whole sheet.
        RadPrintDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
        PDFViewer.Print(True, RadPrintDocument)
        ' Resetting DialogResult to None keeps a modal form open after printing.
        Me.DialogResult = System.Windows.Forms.DialogResult.None
    End Sub

    Private Sub PDFViewer_DocumentLoaded(sender As Object, e As EventArgs) Handles PDFViewer.DocumentLoaded
        NavigateToCurrentPage()
        SetMeldungsmodus()
    End Sub
    Private Sub PDFViewer_MouseEnter(sender As Object, e As EventArgs) Handles PDFViewer.MouseEnter
        ' Focusing on mouse entry lets wheel and key events reach the viewer without a click
        ' first.
        Me.PDFViewer.Focus()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
        Me._toolTipsTranslations = New List(Of String)
        Me.PDFViewer.LoadDocument(Me.Dokument)
        ' An alpha of 50 out of 255 makes search selections a translucent red over the text.
        Me.PDFViewer.PdfViewerElement.SelectionColor = System.Drawing.Color.FromArgb(50, 255, 0, 0)
        'Der Punkt "Dokument bearbeiten" ist dort eingefügt und wird hier entfernt
        Me.PDFViewer.RadContextMenu.Items.Item(10).Visibility = ElementVisibility.Collapsed
        ' The navigator and the print button are shown only outside this mode.
        Me.RadPdfViewerNavigator.Visible = Not _meldungsmodus
        Me.PDFViewer.FitFullPage = True
        Me.DruckenRadButton.Visible = Not _meldungsmodus
    End Sub

    Private Sub PDFViewer_DocumentLoaded() Handles PDFViewer.DocumentLoaded
        ' FitFullPage from Me_Load stays on only when the view is pinned to a set page; otherwise
        ' it is switched off once loading is done.
        If Not (Me._meldungsmodus AndAlso Me.SeitenZahl.HasValue) Then Me.PDFViewer.FitFullPage = False
    End Sub

    Private Sub PdfViewerTelerik_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler RadPdfViewerNavigator.SearchTextBox.TextBoxElement.TextBoxItem.KeyDown, AddressOf SearchTextBoxItem_KeyDown
        RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
    End Sub

    Private Sub Me_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        SetMeldungsmodus()
    End Sub

    Private Sub Me_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Cursor.Current = Cursors.WaitCursor
        ' Stores the page being viewed so that a later display returns to it.
        Me.SeitenZahl = Me.PDFViewer.PdfViewerElement.CurrentPage.PageNo
    End Sub

    ''' <summary>
    ''' Closing is cancelled for a form shown non-modally, which is only hidden, so the instance and
    ''' its page number stay reusable. A modal one closes, so ShowDialog enables again the windows it
    ''' disabled. The "don't show again" choice is saved only when the checkbox is shown and checked.
    ''' </summary>
    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        e.Cancel = Not Me.Modal
        If NichtMehrAnzeigenCheckBox.Visible AndAlso NichtMehrAnzeigenCheckBox.Checked Then
            gApp.Environment.Config.ReleaseinformationenAnzeigen = False
            gApp.Environment.Config.Save()
        End If
        ' Stores the page before hiding, so Me_Shown can return to it when the same instance is
        ' shown again.
        Me.SeitenZahl = Me.PDFViewer.PdfViewerElement.CurrentPage.PageNo
        Me.Hide()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Das geht erst wenn das Fenster geöffnet wurde.
        NavigateToCurrentPage()
    End Sub

    Private Sub SetTranslations(sender As Object, e As SpracheGeändertEventArgs)
        ' On a language change, whatever document was passed in is replaced by the path from
        ' Tools.GetHelpfileName and reloaded. DocumentLoaded then moves to SeitenZahl again.
        Me.Dokument = Tools.GetHelpfileName()
        Me.PDFViewer.LoadDocument(Me.Dokument)
        SetTranslations()
    End Sub

    Private Sub SetTranslations()
        DruckenRadButton.Text = gApp.Language.Text("norrovio_Drucken")
        SchließenButton.Text = gApp.Language.Text("norrovio_cmdSchliessen")
        NichtMehrAnzeigenCheckBox.Text = gApp.Language.Text("ShowNoMore")
        ' The title uses the language key given to the constructor.
        Me.Text = gApp.Language.Text(Me._formTextSprachCode)
    End Sub

    Private Sub SetMeldungsmodus()
        If Me._meldungsmodus Then
            ' This is applied after each load and on every resize.
            Me.PDFViewer.PdfViewerElement.VScrollBar.Visibility = ElementVisibility.Collapsed
        End If
    End Sub

    Private Sub NavigateToCurrentPage()
        If Me.SeitenZahl.HasValue Then
            Me.PDFViewer.PdfViewerElement.GoToPage(Me.SeitenZahl.Value)
            ' In this mode the whole pinned page is refitted after each jump.
            If Me._meldungsmodus Then Me.PDFViewer.FitFullPage = True
        End If
    End Sub
End Class
End Namespace
