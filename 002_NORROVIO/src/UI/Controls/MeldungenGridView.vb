' Shows a list of Meldung objects in a read-only Telerik grid, with one icon column and one
' single-line text column. Assigning DataSource sorts the list by Typ and keeps that sorted list.
' It then binds the grid to Ergebnismeldung rows projected from the list, so row order matches the
' stored list. Double-clicking a row that has a page number opens the details PDF at that page.
' The context menu maps the current row back to its Meldung through GetMeldung and offers copying
' its first parameter, plus a TDF link unless TDFAufrufDeaktiviert is set.
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Extensions
Imports Nova.WinForms.TelerikExt.Extensions
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI

Namespace UI.Controls

<Global.System.ComponentModel.ToolboxItem(False)>
Public Class MeldungenGridView
    Inherits RadGridView

    Private ReadOnly BildColumn As UI.Grid.Svg.SvgImageColumn
    Private ReadOnly TextColumn As GridViewTextBoxColumn

    Public Sub New()
        MyBase.New()

        ' BeginInit and EndInit bracket the whole setup, so the property and column changes are
        ' applied together.
        Me.BeginInit()
        ' Telerik chooses theme styling by ThemeClassName; using the base RadGridView name gives
        ' this subclass the normal grid theme.
        Me.ThemeClassName = GetType(RadGridView).FullName

        Me.ReadOnly = True
        Me.ShowGroupPanel = False
        Me.ShowColumnHeaders = False
        Me.AllowColumnResize = False
        Me.AllowRowResize = False
        ' In Fill mode the column widths act as proportions of the available width, so 20 and 540
        ' give the text column about 27 times the image column's share.
        Me.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill

        CType(Me.GridViewElement, LightVisualElement).DrawBorder = False

        ' The FieldName values bind to the Bild and Text properties of the Ergebnismeldung rows
        ' built in the DataSource setter.
        BildColumn = New UI.Grid.Svg.SvgImageColumn() With {.FieldName = "Bild", .Width = 20}
        TextColumn = New GridViewTextBoxColumn() With {.FieldName = "Text", .Width = 540}

        Me.Columns.AddRange(New GridViewDataColumn() {BildColumn, TextColumn})
        Me.EndInit()
    End Sub

    Public Sub ScaleGridView()
        PerformRadAutoScale()
    End Sub

    Private _dataSource As IList(Of DriveControl.Regelstrecke.Meldungen.Meldung)
    Public Shadows Property DataSource As IList(Of DriveControl.Regelstrecke.Meldungen.Meldung)
        Get
            Return _dataSource
        End Get
        Set(value As IList(Of DriveControl.Regelstrecke.Meldungen.Meldung))
            ' The sorted list is kept because GetMeldung searches it. OrderBy is stable, so
            ' messages with the same Typ keep their given order. A Nothing value fails inside
            ' OrderBy.
            _dataSource = value.OrderBy(Function(m) m.Typ).ToList
            ' The base grid sees only the projected array, one row per stored Meldung in the same
            ' order. Shadows hides the base DataSource, so callers pass Meldung lists instead.
            MyBase.DataSource = _dataSource.Select(AddressOf GetErgebnisMeldung).ToArray
        End Set
    End Property

    Private _TDFAufrufDeaktiviert As Boolean
    ''' <summary>
    ''' Read each time a menu opens; when True, the menu stops after the copy entry.
    ''' </summary>
    Public Property TDFAufrufDeaktiviert As Boolean
        Get
            Return _TDFAufrufDeaktiviert
        End Get
        Set(value As Boolean)
            _TDFAufrufDeaktiviert = value
        End Set
    End Property

#Region "Event Handler"

    ''' <summary>
    ''' Zeroing all four border widths of each cell works with DrawBorder = False in the constructor
    ''' to draw the grid without lines.
    ''' </summary>
    Private Sub Me_ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) Handles Me.ViewCellFormatting
        With CType(e.CellElement, LightVisualElement)
            .BorderLeftWidth = 0
            .BorderTopWidth = 0
            .BorderRightWidth = 0
            .BorderBottomWidth = 0
        End With
    End Sub

    Private Sub Me_CellFormatting(sender As Object, e As CellFormattingEventArgs) Handles Me.CellFormatting
        e.SetCellFormatting

        If e.Column Is TextColumn Then
            ' CRLF is replaced before a bare LF, so "A" CRLF "B" becomes "A B" with no stray
            ' carriage return. Only the displayed text changes.
            e.CellElement.Text = e.CellElement.Text.Replace(vbCrLf, " ").Replace(vbLf, " ")
        End If
    End Sub

    Private Sub Me_CellDoubleClick(sender As Object, e As GridViewCellEventArgs) Handles Me.CellDoubleClick
        Dim meldung = Me.GetCurrentRow(Of Ergebnismeldung)()
        ' A Seite of 0 marks a message without a details page, so nothing opens.
        If meldung Is Nothing OrElse meldung.Seite = 0 Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The viewer opens the file named by GetMeldungsdetailsDateiname at the message's page. It
        ' is shown modally and disposed when the dialog closes.
        Using viewer As New PdfViewerTelerik(False, True, Tools.GetMeldungsdetailsDateiname(), "") With {.SeitenZahl = meldung.Seite, .Text = meldung.Text}
            viewer.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Me_ContextMenuOpening(sender As Object, e As ContextMenuOpeningEventArgs) Handles Me.ContextMenuOpening
        Dim meldung = Me.GetCurrentRow(Of Ergebnismeldung)()
        ' The menu is rebuilt only for data cells whose row text matches a stored Meldung;
        ' otherwise the menu passed in is left unchanged.
        If meldung Is Nothing OrElse GetMeldung(meldung.Text) Is Nothing OrElse Not TypeOf (e.ContextMenuProvider) Is GridDataCellElement Then
            Return
        End If

        SetGridContextMenu(e.ContextMenu)
    End Sub

#End Region

#Region "private Methods"

    Private Function GetErgebnisMeldung(meldung As DriveControl.Regelstrecke.Meldungen.Meldung) As Ergebnismeldung
        Return New Ergebnismeldung With {.Bild = GetMeldungsBild(meldung.Typ), .Text = meldung.GetMeldungsText(gApp.Language), .Seite = meldung.Seite}
    End Function

    Private Function GetMeldungsBild(meldungstyp As DriveControl.Entities.Meldungsytyp) As RadSvgImage
        Select Case meldungstyp
            Case DriveControl.Entities.Meldungsytyp.Info
                Return My.Resources.InformationSvg
            Case DriveControl.Entities.Meldungsytyp.Warnung
                Return My.Resources.WarningSvg
            Case DriveControl.Entities.Meldungsytyp.Fehler
                Return My.Resources.CriticalErrorSvg
            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(meldungstyp)
        End Select
    End Function

#End Region

#Region "ContextMenu"

    Private Sub SetGridContextMenu(contextMenu As Telerik.WinControls.UI.RadDropDownMenu)
        Dim produktschluesselKopierenItem As New Telerik.WinControls.UI.RadMenuItem(gApp.Language.Text("norrovio_Copy"))
        AddHandler produktschluesselKopierenItem.Click, AddressOf ProduktschluesselKopieren

        ' Clearing first replaces the grid's default entries, leaving copy as the first entry and
        ' TDF as an optional second.
        contextMenu.Items.Clear()
        contextMenu.Items.Add(produktschluesselKopierenItem)

        If TDFAufrufDeaktiviert Then
            Return
        End If

        Dim tdfAufrufItem As New Telerik.WinControls.UI.RadMenuItem(gApp.Language.Text("TDF_Aufrufen"))
        AddHandler tdfAufrufItem.Click, AddressOf TdfAufrufen

        contextMenu.Items.Add(tdfAufrufItem)
    End Sub

    Private Sub ProduktschluesselKopieren(sender As Object, e As EventArgs)
        Dim selection = Me.GetCurrentRow(Of Ergebnismeldung)()

        ' The displayed row text serves as the lookup key, the same key that let the menu open.
        Dim meldung As DriveControl.Regelstrecke.Meldungen.Meldung = GetMeldung(selection.Text)
        Dim produktschluessel = GetProduktschluessel(meldung)

        Clipboard.SetText(produktschluessel)
    End Sub

    Private Sub TdfAufrufen(sender As Object, e As EventArgs)
        Dim selection = Me.GetCurrentRow(Of Ergebnismeldung)()

        Dim meldung As DriveControl.Regelstrecke.Meldungen.Meldung = GetMeldung(selection.Text)

        ' The link is built from the language entry matching the UI language's two-letter ISO
        ' code, combined with the product key.
        Dim language = Repositories.Current.DropDownsRepository.GetLanguage(gApp.Language.TwoLetterIsoLanguageName)
        Dim produktschluessel = GetProduktschluessel(meldung)
        Dim tdfLink = language.GetTdfLink(produktschluessel)

        ' StartLink returns a disposable object, and the empty Using block disposes it as soon as
        ' the call returns.
        Using Nova.Tools.StartLink(tdfLink)
        End Using
    End Sub

    Private Function GetProduktschluessel(meldung As DriveControl.Regelstrecke.Meldungen.Meldung) As String
        ' The product key is the first parameter's value as text; GetMeldung returns only messages
        ' that have exactly one parameter.
        Return meldung.Parameter(0).Value.ToString
    End Function

    Private Function GetMeldung(produktschluessel As String) As DriveControl.Regelstrecke.Meldungen.Meldung
        ' Matches a stored Meldung with exactly one parameter equal to the given string.
        ' SingleOrDefault returns Nothing when none matches and throws when two match.
        Return DataSource.SingleOrDefault(Function(m) m.Parameter.Count = 1 AndAlso Object.Equals(m.Parameter(0).Value, produktschluessel))
    End Function

#End Region

End Class

End Namespace
