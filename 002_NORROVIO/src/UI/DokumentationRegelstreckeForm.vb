' Lets the user pick which sections of a control-path documentation to print, then builds a print
' document from those choices and shows it in a maximized, translated preview dialog. The caller
' must set the public properties before the form loads, because Load presets the check boxes from
' KalkulationsKern, Verbindungselemente and KomplexeLast. Clicking OK reads the check box and
' radio button states, passes them with the properties to the document's constructor, and disposes
' the preview and the document once the modal dialog closes.
Imports C1.C1Preview
Imports C1.C1Report
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions
Imports NORROVIO.Load
Imports Nova.UI.Printing
Imports Telerik.WinControls.UI

Namespace UI
Public Class DokumentationRegelstreckeForm : Inherits Common.NorrovioForm

    ''' <summary>
    ''' Translation keys for the preview window's controls, each carrying the "PreviewForm_" prefix
    ''' used in the language texts.
    ''' </summary>
    Private ReadOnly Shared PreviewTranslationSprachcodes As IReadOnlyCollection(Of String) =
     {
         "PreviewForm_thumbnailPage",
         "PreviewForm_outlinePage",
         "PreviewForm_m_lblFindWhat",
         "PreviewForm_m_btnSearch",
         "PreviewForm_m_btnHide",
         "PreviewForm_m_chkMatchCase",
         "PreviewForm_m_chkMatchWholeWord",
         "PreviewForm_m_chkSearchUp",
         "PreviewForm_btnHandTool",
         "PreviewForm_btnSelectTextTool",
         "PreviewForm_btnFind",
         "PreviewForm_btnPageContinuous",
         "PreviewForm_btnPageFacing",
         "PreviewForm_btnPageFacingContinuous",
         "PreviewForm_btnNavigationPane",
         "PreviewForm_btnGoFirst",
         "PreviewForm_btnGoPrev",
         "PreviewForm_lblPage",
         "PreviewForm_btnGoNext",
         "PreviewForm_btnGoLast",
         "PreviewForm_btnHistoryPrev",
         "PreviewForm_btnHistoryNext",
         "PreviewForm_itemZoomInTool",
         "PreviewForm_itemZoomOutTool",
         "PreviewForm_btnZoomTool",
         "PreviewForm_btnZoomOut",
         "PreviewForm_WholePage",
         "PreviewForm_btnZoomIn",
         "PreviewForm_btnFileOpen",
         "PreviewForm_btnFileSave",
         "PreviewForm_btnParameters",
         "PreviewForm_btnPrintLayout",
         "PreviewForm_btnPageSetup",
         "PreviewForm_btnPrint",
         "PreviewForm_btnReflow",
         "PreviewForm_btnStop",
         "PreviewForm_lblSearch",
         "PreviewForm_btnSearchNext",
         "PreviewForm_btnSearchPrevious",
         "PreviewForm_btnMatchCase",
         "PreviewForm_btnMatchWholeWord",
         "PreviewForm_btnCloseSearch",
         "PreviewForm_btnPageSingle",
         "PreviewForm_ActualSize",
         "PreviewForm_PageWidth",
         "PreviewForm_TextWidth",
         "PreviewForm_lblOfPages",
         "PreviewForm_CreatePdf",
         "PreviewForm_Drucken",
         "PreviewForm_DruckerAuswaehlen",
         "PreviewForm_DruckerZuordnen",
         "PreviewForm_Formular",
         "PreviewForm_Drucker",
         "PreviewForm_Papierquelle",
         "PreviewForm_Ausrichtung",
         "PreviewForm_Querformat",
         "PreviewForm_Hochformat",
         "PreviewForm_Papiergroesse"
     }

    ''' <summary>
    ''' Builds the map passed to the preview's SetTranslations. The key drops "PreviewForm_", so
    ''' "PreviewForm_btnPrint" becomes "btnPrint", while the text is looked up with the full key.
    ''' ToDictionary throws if two entries reduce to the same key.
    ''' </summary>
    Private Shared Function GetPreviewControlTranslations() As Dictionary(Of String, String)
        Return PreviewTranslationSprachcodes.ToDictionary(
            Function(s) s.Replace("PreviewForm_", ""),
            Function(s) Main.gApp.Language.Text(s, False))
    End Function
    Public Property komplexeLastAktiv As Boolean

    ''' <summary>
    ''' When this is Nothing on load, the cycle data table option is unchecked and disabled.
    ''' </summary>
    Public Property KomplexeLast As KomplexeLastFall
    ''' <summary>
    ''' Must be set before Load, since SetCheckBoxesState reads its Regelstrecke without a null
    ''' check.
    ''' </summary>
    Public Property KalkulationsKern As Calc.Core.KalkulationsKern
    Public Property NorrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps

    Public Property DrucksteuerElemente As List(Of IDruckSteuerelement)
    Public Property BestellAnfrageBezeichnung As String
    Public Property MotorBestellAnfrageBezeichnung As String
    Public Property GetriebeBestellAnfrageBezeichnung As String
    Public Property Meldungen As IList(Of Regelstrecke.Meldungen.Meldung)
    ''' <summary>
    ''' Its MotorGetriebe and GetriebeLast values are cast to DurchgehendeWelle in IstWertVorhanden.
    ''' </summary>
    Public Property Verbindungselemente As Regelstrecke.RegelstreckeVerbindungselemente

    ''' <summary>
    ''' Localizes all captions first, then presets the check boxes from the assigned properties.
    ''' </summary>
    Private Sub DokumentationRegelstrecke_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Text = Main.gApp.Language.Text("Ribbon_RegelstreckeDokumentieren", False)
        LastCheckBox.Text = Main.gApp.Language.Text("Regelstrecke_Last")
        GetriebeRadCheckBox.Text = Main.gApp.Language.Text("Regelstrecke_Getriebe")
        MotorRadCheckBox.Text = Main.gApp.Language.Text("Regelstrecke_Motor")
        ÜbertragungselementeRadCheckBox.Text = Main.gApp.Language.Text("NORROVIO_Druck_Uebertragungselemente")
        MessuhrenRadCheckBox.Text = Main.gApp.Language.Text("Einstellungen_Messuhren")
        DatentabelleZyklusRadCheckBox.Text = Main.gApp.Language.Text("Einstellungen_DatentabelleZyklus")
        ErgebnisseRadCheckBox.Text = Main.gApp.Language.Text("NORROVIO_Druck_Ergebnisse")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")

        NormalmodusRadRadioButton.Text = Main.gApp.Language.Text("norrovio_optPrintNormalModus", False)
        ExpertenmodusRadRadioButton.Text = Main.gApp.Language.Text("Fenster_Expertenergebnisse", False)
        DruckmodusLabel.Text = Main.gApp.Language.Text("norrovio_fraPrintModus", False)
        Me.SetDefaultIcon()

        SetCheckBoxesState()

        ' The mode choice is hidden for non-experts, but GetPrintDocument still passes
        ' ExpertenmodusRadRadioButton.IsChecked.
        DruckmodusRadGroupBox.Visible = Tools.IstExperte()
    End Sub

    Private Sub OkRadButton_Click(sender As Object, e As EventArgs) Handles OkRadButton.Click
        ' Shows the wait cursor while the document is built and the preview opens.
        Cursor.Current = Cursors.WaitCursor

        ' The nested Using blocks dispose the document and the preview only after ShowDialog
        ' returns.
        Using previewForm As New frmPreView
            Using printdoc As Drucken.DokumentationRegelstrecke = GetPrintDocument()
                previewForm.ShowDruckerAuswaehlenToolTip = False
                ' The document is assigned first because the title below is set through
                ' previewForm.Document.
                previewForm.Document = printdoc
                previewForm.SetTranslations(GetPreviewControlTranslations())

                previewForm.Document.DocumentInfo.Title = Main.gApp.Language.Text("NORROVIO_Druck_DokuRegelstreckeTitel", False)
                previewForm.Text = Main.gApp.Language.Text("Ribbon_RegelstreckeDokumentieren", False)
                previewForm.WindowState = FormWindowState.Maximized
                previewForm.ShowDialog(Me)
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Getriebe and Motor are checked only when the control path has that component. Elsewhere, the
    ''' designer defaults stay in place.
    ''' </summary>
    Private Sub SetCheckBoxesState()
        GetriebeRadCheckBox.Checked = Not KalkulationsKern.Regelstrecke.Getriebe Is Nothing
        MotorRadCheckBox.Checked = Not KalkulationsKern.Regelstrecke.Motor Is Nothing

        ' Transmission elements are unchecked only when both joints are continuous shafts and
        ' neither shaft reports IstJkOderCUngleichNull. AndAlso stops before the casts in
        ' IstWertVorhanden unless both types match.
        If KalkulationsKern.Regelstrecke.VerbindungsElementMotorGetriebe.Typ = Regelstrecke.Verbindungselemente.VerbindungselementTyp.DurchgehendeWelle AndAlso
           KalkulationsKern.Regelstrecke.VerbindungsElementGetriebeLast.Typ = Regelstrecke.Verbindungselemente.VerbindungselementTyp.DurchgehendeWelle AndAlso
           Not IstWertVorhanden(Verbindungselemente.MotorGetriebe) AndAlso
           Not IstWertVorhanden(Verbindungselemente.GetriebeLast) Then
            ÜbertragungselementeRadCheckBox.Checked = False
        End If

        If Not KomplexeLast Is Nothing Then
            ' Checked by default only for short cycles: 60 intervals gives checked and 61 gives
            ' unchecked, though the user can still change it.
            DatentabelleZyklusRadCheckBox.Checked = KomplexeLast.ZeitIntervalle.Count <= 60
        Else
            ' Without a complex load there is no cycle table, so the option is also disabled.
            DatentabelleZyklusRadCheckBox.Checked = False
            DatentabelleZyklusRadCheckBox.Enabled = False
        End If
    End Sub

    Private Function IstWertVorhanden(verbindungselement As Regelstrecke.Verbindungselemente.Verbindungselement) As Boolean
        ' DirectCast throws InvalidCastException for anything other than DurchgehendeWelle.
        Dim durchgehendeWelle As Regelstrecke.Verbindungselemente.DurchgehendeWelle = DirectCast(verbindungselement, Regelstrecke.Verbindungselemente.DurchgehendeWelle)
        Return durchgehendeWelle.IstJkOderCUngleichNull()
    End Function

    ''' <summary>
    ''' Passes the current selections positionally with this form as the final argument. The caller
    ''' owns the returned document and must dispose it.
    ''' </summary>
    Private Function GetPrintDocument() As Drucken.DokumentationRegelstrecke
        Return New Drucken.DokumentationRegelstrecke(BestellAnfrageBezeichnung, MotorBestellAnfrageBezeichnung, GetriebeBestellAnfrageBezeichnung, LastCheckBox.Checked, GetriebeRadCheckBox.Checked, MotorRadCheckBox.Checked, ÜbertragungselementeRadCheckBox.Checked, MessuhrenRadCheckBox.Checked, DatentabelleZyklusRadCheckBox.Checked, ErgebnisseRadCheckBox.Checked, NorrovioApps, KalkulationsKern, DrucksteuerElemente, KomplexeLast, ExpertenmodusRadRadioButton.IsChecked, Drucken.DokumentationRegelstrecke.DruckType.DokumentationRegelStrecke, Meldungen, Me)
    End Function

End Class
End Namespace
