' Builds a C1 print document that documents a drive setup. The constructor copies the caller's
' print options into fields and derives a few more from the drive data. It then runs four steps in
' a fixed order: page settings, header, body and footer, and finally calls Generate. The body step
' chooses which sections to print from those fields. The helpers fill result rows, style tables
' and pick the texts and images for the motion profile. Everything is read from the fields set in
' the constructor, so those fields must be assigned before the layout methods run.
Imports C1.C1Preview
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports System.Drawing
Imports System.Windows.Forms
Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Color
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Motor.EigeneMotoren
Imports Telerik.WinControls.UI
Imports PELNOVAN.Tools
Imports Nova.Tools

Namespace UI.Drucken
Partial Public Class DokumentationRegelstrecke
    Inherits C1PrintDocument

    Public Sub New(ByVal anfrageBezeichnung As String,
                   ByVal motorBezeichnung As String,
                   ByVal getriebeBezeichnung As String,
                   ByVal printLast As Boolean,
                   ByVal printGetriebe As Boolean,
                   ByVal printMotor As Boolean,
                   ByVal printUebertragungselemente As Boolean,
                   ByVal printMessuhren As Boolean,
                   ByVal printDatentabelleZyklus As Boolean,
                   ByVal printErgebnisse As Boolean,
                   ByVal norrovioApps As NORROVIOApps,
                   ByVal kalkulationsKern As KalkulationsKern,
                   ByVal drucksteuerElemente As List(Of IDruckSteuerelement),
                   ByVal komplexeLast As KomplexeLastFall,
                   ByVal expertenModus As Boolean,
                   ByVal druckType As DruckType,
                   ByVal meldungen As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung),
                   ByVal ausloeserControl As Control)
        ' The drive data comes from the calculation core, so the core must not be Nothing and must
        ' already hold its data.
        _regelstrecke = kalkulationsKern.Regelstrecke
        _anfrageBezeichnung = anfrageBezeichnung
        _motorBezeichnung = motorBezeichnung
        _getriebeBezeichnung = getriebeBezeichnung
        _printLast = printLast
        _printGetriebe = printGetriebe
        _printMotor = printMotor
        _printUebertragungselemente = printUebertragungselemente
        _printMessuhren = printMessuhren
        _printDatentabelleZyklus = printDatentabelleZyklus
        _printErgebnisse = printErgebnisse
        ' Complex load input starts as active and is switched off below when no complex load case
        ' exists or it has no time intervals.
        _komplexeLastAktiv = True
        _ausloeserControl = ausloeserControl

        If komplexeLast Is Nothing Then
            ' keine komplexen Lasteingabe
            _komplexeLastAktiv = False
        ElseIf komplexeLast.ZeitIntervalle.Count = 0 Then
            ' komplexe Lasteingabe ohne Lastfall Intervalle
            _komplexeLastAktiv = False
        End If

        _komplexeLast = komplexeLast
        _expertenModus = expertenModus
        _kalkulationsKern = kalkulationsKern
        _drucksteuerElemente = drucksteuerElemente
        _norrovioApps = norrovioApps
        _nummernFolge = 1
        _druckType = druckType
        _meldungen = meldungen
        ' The pinion section is printed only for the full documentation or the gearbox
        ' documentation, only when the load uses the catalogue pinion, and only when the gearbox
        ' is printed at all. The wheel flag on the next line follows the same rule for the wheel.
        _printRitzel = (_druckType = DruckType.DokumentationRegelStrecke OrElse _druckType = DruckType.DokumentationGetriebe) AndAlso _regelstrecke.AppLast.FensaniaRitzelVerwenden AndAlso _printGetriebe
        _printRad = (_druckType = DruckType.DokumentationRegelStrecke OrElse _druckType = DruckType.DokumentationGetriebe) AndAlso _regelstrecke.AppLast.FensaniaRadVerwenden AndAlso _printGetriebe
        ' Without a motor the motor editing UI is never created, so the motor UI field stays
        ' Nothing.
        If _regelstrecke.Motor IsNot Nothing Then
            _motorUi = GetMotorBeabeitenUi(_regelstrecke.Motor)
            _motorUi.ReadData()
        End If

        ' The page settings come first because they set millimetres as the default unit, and every
        ' size given later is read in that unit. Generate runs last, after header, body and footer
        ' are in place.
        SetPageSettings()
        SetHeader()
        SetBody()
        SetFooter()
        Generate()
    End Sub

    ''' <summary>
    ''' Looks up the unit ID of the named pinion table column in the current repository.
    ''' </summary>
    Private Function GetRitzelEinheitenId(ByVal spalte As String) As Short
        Return Repositories.Repositories.Current.TabellenspaltenRepository.GetRitzelTabellenSpalte(spalte).EinheitenID
    End Function

    Private Function GetRadEinheitenId(ByVal spalte As String) As Short
        Return Repositories.Repositories.Current.TabellenspaltenRepository.GetRadTabellenSpalte(spalte).EinheitenID
    End Function

    ''' <summary>
    ''' Works only on the top-level children of the body, not on nested objects. Only sides that are
    ''' still Unit.Empty get 0.5 mm, so padding that was set explicitly, including an explicit zero,
    ''' is kept.
    ''' </summary>
    Private Sub SetPagePadding()
        For Each render As RenderObject In Body.Children
            If render IsNot Nothing Then
                With render.Style.Padding
                    ' Padding auf mind. 0.5mm setzen
                    If .Top = Unit.Empty Then .Top = 0.5
                    If .Bottom = Unit.Empty Then .Bottom = 0.5
                    If .Left = Unit.Empty Then .Left = 0.5
                    If .Right = Unit.Empty Then .Right = 0.5
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills one result row: column 0 holds the translated label, column 1 the symbol, column 2 the
    ''' value with its unit and column 3 a load bar. If the result item is Nothing, the row is left
    ''' as it is.
    ''' </summary>
    Private Sub FillErgebnis(ByVal table As RenderTable, ByVal row As Integer, ByVal zeichenParagraph As RenderObject, ByVal ergebnisItem As KalkulationsErgebnis, ByVal maßId As DriveControl.Einheiten.Maß, Optional ByVal einheit As String = "")
        Dim anzeigeWert As Einheiten.TechnischerWert = Nothing
        If ergebnisItem IsNot Nothing Then
            With table
                .Cells(row, 0).Text = GetFormattedParagraph(Main.gApp.Language.Text(ergebnisItem.SprachCode)).Text
                .Cells(row, 1).RenderObject = zeichenParagraph
                ' With an undefined measure no value is written and the display value stays
                ' Nothing, so a unit appears only if one is passed in.
                If maßId <> Einheiten.Maß.Undefiniert Then
                    anzeigeWert = ergebnisItem.Wert.ToTechnischerWert(maßId).ToAnzeigeWert
                    .Cells(row, 2).Text = ZahlenformatManager.Instance.GetZahlFormatiert(anzeigeWert.Wert)
                End If

                ' An explicit unit always wins. Otherwise the display value's own unit is added,
                ' except for dimensionless values, which show the bare number.
                If String.IsNullOrEmpty(einheit) Then
                    If anzeigeWert IsNot Nothing AndAlso anzeigeWert.MassID <> Einheiten.Maß.Dimensionslos Then
                        .Cells(row, 2).Text &= String.Format(" {0}", anzeigeWert.Einheit.Einheit)
                    End If
                Else
                    .Cells(row, 2).Text &= String.Format(" {0}", einheit)
                End If

                ' Progress Bar
                Dim auslastung As Double = Math.Ceiling(ergebnisItem.Auslastung)
                If auslastung > 0 Then
                    With .Cells(row, 3)
                        Dim bar As DynamicProgressBar = GetDynamicProgressBar(ergebnisItem)
                        Dim image As New RenderImage(GetAuslastungsBild(bar))
                        .RenderObject = image

                        Dim renderText As New RenderText()
                        renderText.Text = String.Format("{0}%", auslastung)
                        renderText.Style.TextColor = bar.ProgressBar.ForeColor
                        renderText.Style.Padding.Top = 0.5
                        renderText.Style.Padding.Right = 1.5
                        renderText.Style.FontSize = 7.5
                        ' The percent text is added as a child of the bar image, so it is drawn
                        ' over the bar, in the bar's foreground colour.
                        .RenderObject.Children.Add(renderText)
                    End With
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' The bar is drawn only to produce an image. It gets the application theme, a height of 10 and
    ''' an empty text so that only the fill shows. The measure, the lambda flag and the result item
    ''' are copied onto it so it can work out its fill.
    ''' </summary>
    Private Function GetDynamicProgressBar(ByVal ergebnisItem As KalkulationsErgebnis) As DynamicProgressBar
        Dim bar As New DynamicProgressBar()
        bar.ProgressBar.ThemeName = Telerik.WinControls.ThemeResolutionService.ApplicationThemeName
        bar.ProgressBar.Height = 10
        bar.MassID = ergebnisItem.MassID
        bar.IstLambda = _istLambda
        bar.ErgebnisItem = ergebnisItem
        bar.ProgressBar.Text = ""
        Return bar
    End Function

    Private Sub SetPageSettings()
        ' Ränder einstellen
        DefaultUnit = UnitTypeEnum.Mm
        With PageLayout.PageSettings
            ' The margins are in millimetres because the default unit was set to mm on the line
            ' above. The bottom margin is smaller than the others.
            .TopMargin = 10
            .LeftMargin = 10
            .RightMargin = 10
            .BottomMargin = 5
        End With
    End Sub

    Private Sub SetHeader()
        Dim renderTable As New RenderTable
        With renderTable
            ' The header is a single 180 mm cell. The logo is aligned to the top right, 50 by 25
            ' mm, with 10 mm of left padding.
            .Cols(0).Width = 180
            Dim imageAlign As New ImageAlign(ImageAlignHorzEnum.Right, ImageAlignVertEnum.Top, True, True, True, False, False)
            ' Bild nach rechts oben zeichnen
            With .Cells(0, 0)
                Dim image As New RenderImage(My.Resources.Res_Dokumentation.Fensania_Logo, imageAlign)
                .RenderObject = image
                image.Style.Padding.Bottom = 1.5
                image.Style.Padding.Left = 10
                image.Width = 50
                image.Height = 25
            End With
        End With

        PageLayout.PageHeader = renderTable
    End Sub

    Private Sub SetBody()
        ' The running number is reset to 2 before any section is added.
        _nummernFolge = 2

        ' The cover page and the comment page are printed only for the full documentation. Other
        ' document types start directly with their own sections.
        If _druckType = DruckType.DokumentationRegelStrecke Then
            PrintDeckblatt()
            PrintAllgemeineHinweise()
        End If
        If _printLast Then
            PrintLast()
            ' With complex load input the complex load section replaces the image for the simple
            ' profile. That image is printed only for the full documentation and the load
            ' documentation.
            If _komplexeLastAktiv Then
                PrintKomplexeLast()
            ElseIf _druckType = DruckType.DokumentationRegelStrecke OrElse _druckType = DruckType.DokumentationLast Then
                PrintMessuhr0Image()
            End If
        End If

        ' The sections are added to the body in this order, so the order of these lines is the
        ' order of the printed document.
        If _printGetriebe Then PrintGetriebe()
        If _printRitzel Then PrintRitzel()
        If _printRad Then PrintRad()
        If _printMotor Then PrintMotor()
        If _printUebertragungselemente Then PrintUebertragungsElemente()
        If _printErgebnisse Then PrintErgebnisse()
        If _printMessuhren Then PrintMessuhren()
        If _druckType = DruckType.DokumentationRegelStrecke Then PrintAllgemeinerHinweis()

        ' Padding is filled in last so that it reaches every object the sections added to the
        ' body.
        SetPagePadding()
    End Sub

    Private Sub SetFooter()
        Dim renderTable As New RenderTable
        With renderTable
            ' Bild nach links oben zeichnen
            Dim suffix As String
            With .Cells(0, 0)
                Dim imageAlign As New ImageAlign(ImageAlignHorzEnum.Left, ImageAlignVertEnum.Top, False, False, True, False, False)
                Dim image As New RenderImage(My.Resources.Res_Dokumentation.NORROVIO_Logo, imageAlign)
                .RenderObject = image
                image.Style.Padding.Bottom = 1.5

                ' Text
                suffix = ""
                ' For the full documentation the page tags become "[PageNo - 1]" and "[PageCount -
                ' 1]". The cover page therefore does not count: physical page 3 of 10 is printed
                ' as "2 of 9".
                If _druckType = DruckType.DokumentationRegelStrecke Then suffix = " - 1"
            End With
            With .Cells(0, 1)
                .Text = Main.gApp.Language.Text("NORROVIO_Seite") &
                     String.Format(" [PageNo{0}] ", suffix) &
                     Main.gApp.Language.Text("NORROVIO_von") &
                     String.Format(" [PageCount{0}]", suffix)
                .Style.TextAlignHorz = AlignHorzEnum.Center
            End With
            With .Cells(0, 2)
                .Text = Main.gApp.Language.Text("Print_pos3")
                .Style.TextAlignHorz = AlignHorzEnum.Right
            End With

            ' Einstellungen für die ganze Tabelle
            .Style.Font = New Font("Arial", 8)
            ' The 8 mm top padding on the footer row separates the footer from the body.
            .Rows(0).CellStyle.Padding.Top = 8
        End With
        PageLayout.PageFooter = renderTable

        ' The full documentation starts with the cover page, so the footer is left off the first
        ' page. All other document types show it there.
        PageLayouts.PrintFooterOnFirstPage = _druckType <> DruckType.DokumentationRegelStrecke
    End Sub

    ''' <summary>
    ''' Cells without a render object are skipped. That means they get no padding and do not set the
    ''' row colour.
    ''' </summary>
    Private Sub DefiniereInnenabstandUndGridLines(ByVal table As RenderTable)
        For Each cell As TableCell In table.Cells
            If cell.RenderObject IsNot Nothing Then
                With cell.RenderObject.Style.Padding
                    ' Padding Seite links und rechts auf mind. 1 setzen
                    If .Top = Unit.Empty Then .Top = 0.5
                    If .Bottom = Unit.Empty Then .Bottom = 0.5
                    If .Right = Unit.Empty Then .Right = 1
                    If .Left = Unit.Empty Then .Left = 1
                End With
                ' The row colour is set on the whole row, so a single filled cell in an even row
                ' is enough to shade that row grey.
                SetEvenOddRowColor(cell.Row, table.Rows(cell.Row))
            End If
        Next

        With table.Style
            .Font = New Font("Arial", 10, FontStyle.Regular)
            ' The grid lines are 0.1 mm, a hairline in the millimetre default unit.
            .GridLines.All = New LineDef(0.1, Color.Black, Drawing2D.DashStyle.Solid)
            .TextAlignVert = AlignVertEnum.Center
        End With
    End Sub

    Private Sub PrintDeckblatt()
        ' oberes Bild
        Dim pic = New RenderImage() With {
            .Image = My.Resources.Res_Dokumentation.Titelgrafik_oben
        }
        With pic
            ' The padding is set to an explicit zero, so the cover image stays flush even after
            ' the padding step fills in empty sides.
            .Style.Padding.Top = 0
            .Style.Padding.Left = 0
        End With
        Body.Children.Add(pic)


        ' Deckblattbeschriftung
        Dim table As New RenderTable
        Dim projekt As Projekt = Repositories.Repositories.Current.ProjektRepository.Projekt

        ' The four columns add up to 190 mm. Columns 0 and 1 hold the creator's data and columns 2
        ' and 3 hold the data of the last change, in rows 3 to 8.
        table.Cols(0).Width = 25
        table.Cols(1).Width = 70
        table.Cols(2).Width = 25
        table.Cols(3).Width = 70
        table.Cells(0, 0).Text = Main.gApp.Language.Text("Print_pos2")
        table.Cells(0, 0).RenderObject.Style.Font = New Font(table.Cells(0, 0).RenderObject.Style.FontName, 16, FontStyle.Bold)
        table.Cells(0, 0).RenderObject.Style.TextColor = NORROVIOColors.FensaniaGruen
        table.Cells(0, 0).SpanCols = 2
        table.Cells(0, 0).RenderObject.Style.Spacing.Bottom = 3

        table.Cells(1, 0).Text = Main.gApp.Language.Text("NORROVIO_Dateiname") & ":"
        table.Cells(1, 1).Text = _regelstrecke.FileName
        table.Cells(1, 1).SpanCols = 3

        table.Cells(2, 0).Text = Main.gApp.Language.Text("Ribbon_Regelstrecke") & ":"
        table.Cells(2, 1).Text = _regelstrecke.Titel

        table.Cells(3, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_AuslegungVon")
        table.Cells(3, 0).RenderObject.Style.FontBold = True
        table.Cells(3, 0).SpanCols = 2
        table.Cells(3, 0).RenderObject.Style.Spacing.Top = 3

        table.Cells(4, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_LicName")
        table.Cells(4, 0).RenderObject.Style.FontBold = True
        table.Cells(4, 1).Text = Activation.License.GetFullName(projekt.ErstellAnrede, projekt.ErstellTitel, projekt.ErstellerVorname, projekt.ErstellerNachname)

        table.Cells(5, 0).Text = Main.gApp.Language.Text("norrovio_lblFirma") & ":"
        table.Cells(5, 0).RenderObject.Style.FontBold = True
        table.Cells(5, 1).Text = projekt.ErstellerFirma

        table.Cells(6, 0).Text = Main.gApp.Language.Text("norrovio_lblTelefon") & ":"
        table.Cells(6, 0).RenderObject.Style.FontBold = True
        table.Cells(6, 1).Text = projekt.ErstellTelefon

        table.Cells(7, 0).Text = Main.gApp.Language.Text("norrovio_lblEMail") & ":"
        table.Cells(7, 0).RenderObject.Style.FontBold = True
        table.Cells(7, 1).Text = projekt.ErstellEMail

        table.Cells(8, 0).Text = Main.gApp.Language.Text("Programminfo_Datum") & ":"
        table.Cells(8, 0).RenderObject.Style.FontBold = True
        ' A date equal to the default Date value counts as not set, and the cell is left blank.
        If projekt.ErstellDatum <> Nothing Then
            table.Cells(8, 1).Text = String.Format("{0} {1}", projekt.ErstellDatum.ToLongDateString(), projekt.ErstellDatum.ToShortTimeString())
        End If


        table.Cells(3, 2).Text = Main.gApp.Language.Text("NORROVIO_Druck_LetzteAenderung")
        table.Cells(3, 2).SpanCols = 2
        table.Cells(3, 2).RenderObject.Style.FontBold = True
        table.Cells(3, 2).RenderObject.Style.Spacing.Top = 3

        table.Cells(4, 2).Text = Main.gApp.Language.Text("NORROVIO_Druck_LicName")
        table.Cells(4, 2).RenderObject.Style.FontBold = True
        table.Cells(4, 3).Text = Activation.License.GetFullName(projekt.GeaendertAnrede, projekt.GeaendertTitel, projekt.GeaendertVorname, projekt.GeaendertNachname)


        table.Cells(5, 2).Text = Main.gApp.Language.Text("norrovio_lblFirma") & ":"
        table.Cells(5, 2).RenderObject.Style.FontBold = True
        table.Cells(5, 3).Text = projekt.GeaendertFirma

        table.Cells(6, 2).Text = Main.gApp.Language.Text("norrovio_lblTelefon") & ":"
        table.Cells(6, 2).RenderObject.Style.FontBold = True
        table.Cells(6, 3).Text = projekt.GeaendertTelefon

        table.Cells(7, 2).Text = Main.gApp.Language.Text("norrovio_lblEMail") & ":"
        table.Cells(7, 2).RenderObject.Style.FontBold = True
        table.Cells(7, 3).Text = projekt.GeaendertEMail

        table.Cells(8, 2).Text = Main.gApp.Language.Text("Programminfo_Datum") & ":"
        table.Cells(8, 2).RenderObject.Style.FontBold = True
        If projekt.GeaendertDatum <> Nothing Then
            table.Cells(8, 3).Text = String.Format("{0} {1}", projekt.GeaendertDatum.ToLongDateString(), projekt.GeaendertDatum.ToShortTimeString())
        End If

        table.Cells(9, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Release")
        table.Cells(9, 0).RenderObject.Style.FontBold = True
        ' The release date is the last write time of NORROVIO.exe in the program folder.
        ' File.GetLastWriteTime does not throw when the file is missing but returns a fixed early
        ' date.
        Dim date1 As Date = System.IO.File.GetLastWriteTime(System.IO.Path.Combine(GetExePath(), "NORROVIO.exe"))
        table.Cells(9, 1).Text = String.Format("{0} {1} {2}", GetExeVersion().FileVersion, Main.gApp.Language.Text("NORROVIO_Druck_Vom"), date1.ToShortDateString())
        table.Cells(9, 0).RenderObject.Style.Spacing.Top = 3
        table.Cells(9, 1).RenderObject.Style.Spacing.Top = 3
        table.Cells(9, 0).RenderObject.Style.Spacing.Bottom = 1
        table.Cells(9, 1).RenderObject.Style.Spacing.Bottom = 1

        Body.Children.Add(table)

        ' Tabelle für Getriebe / Motor / Lastfall
        table = New RenderTable()
        table.Cols(0).Width = 50
        table.Cols(1).Width = 150

        table.Cells(0, 0).Text = Main.gApp.Language.Text("norrovio_GetriebeAuswahlLabel") & ":"
        table.Cells(0, 0).RenderObject.Style.FontBold = True
        table.Cells(0, 1).Text = _getriebeBezeichnung
        table.Cells(0, 1).RenderObject.Style.TextColor = NORROVIOColors.FensaniaGruen
        table.Cells(0, 1).RenderObject.Style.FontBold = True

        table.Cells(1, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_FuerMotor")
        ' The null-conditional access keeps the cell from failing when there is no motor; the cell
        ' then holds only the space between the two placeholders. The voltage row below is written
        ' only when a motor exists.
        table.Cells(1, 1).Text = String.Format("{0} {1}", _regelstrecke.Motor?.Hersteller, _regelstrecke.Motor?.Bezeichnung)
        If _regelstrecke.Motor IsNot Nothing Then
            table.Cells(2, 1).Text = String.Format("{0} V {1}", _regelstrecke.Motor.Spannung, _regelstrecke.Motor.Spannungstyp)
        End If
        ' The pinion and accessory rows are filled only when they apply. The accessory row also
        ' requires the travel drive application type, so rows 3 and 4 can be empty.
        If _regelstrecke.AppLast.FensaniaRitzelVerwenden Then
            table.Cells(3, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Ritzel") & ":"
            table.Cells(3, 1).Text = _regelstrecke.AppLast.RitzelKalkulation?.Ritzel?.Ritzel_Typ
        End If
        If _norrovioApps.AppType = Applikation.Fahrantrieb AndAlso _regelstrecke.AppLast.FensaniaRadVerwenden Then
            table.Cells(4, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Zubehor") & ":"
            table.Cells(4, 1).Text = GetRadBenennung()
        End If

        table.Cells(5, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_AuslegungDient")
        table.Cells(5, 0).SpanCols = 2
        table.Cells(5, 0).RenderObject.Style.Spacing.Top = 1


        Body.Children.Add(table)

        ' unteres Bild
        pic = New RenderImage() With {
            .Image = My.Resources.Res_Dokumentation.Titelgrafik_unten
        }
        ' The page break after the lower cover image makes the next section start on a new page.
        ' This is why the footer subtracts one page in the full documentation.
        pic.BreakAfter = BreakEnum.Page
        pic.Style.Spacing.Top = 18
        Body.Children.Add(pic)
    End Sub

    Private Sub PrintAllgemeineHinweise()
        'Überschrift
        Dim text As New RenderText()
        text.Text = Main.gApp.Language.Text("NORROVIO_Druck_KommentarZurAuslegung")
        text.Style.Font = New Font("Arial", 12, FontStyle.Bold)
        Body.Children.Add(GetStandardUeberschrift(text))

        ' Kommentar
        Dim richText As New RenderRichText(_regelstrecke.Kommentar)
        richText.Style.Spacing.Bottom = 10
        Body.Children.Add(richText)
    End Sub

    ''' <summary>
    ''' Row 0 is the header and is never shaded. Of the other rows only even ones turn grey: rows 2
    ''' and 4 are grey, rows 1, 3 and 5 keep the default background.
    ''' </summary>
    Private Sub SetEvenOddRowColor(ByVal row As Integer, ByVal cell As TableRow)
        If row <> 0 AndAlso row Mod 2 = 0 Then
            cell.Style.BackColor = NORROVIOColors.ZellenGrau
        End If
    End Sub

    ''' <summary>
    ''' Maps the operating type to a translated profile name. Any type not listed throws, so a new
    ''' load case must be added here and in the matching image function below.
    ''' </summary>
    Private Function GetBewegungsprofilText() As String
        Select Case _norrovioApps.BetriebsTyp
            Case Lastfall.KomplexeLast : Return Main.gApp.Language.Text("NORROVIO_Druck_ProfilKomplexeBewegung")
            Case Lastfall.Dreieckbetrieb : Return Main.gApp.Language.Text("NORROVIO_Druck_ProfilDreiecksBewegung")
            Case Lastfall.KonstDrehzahl : Return Main.gApp.Language.Text("NORROVIO_Druck_ProfilKonstanteDrehzahl")
            Case Lastfall.Trapezbetrieb : Return Main.gApp.Language.Text("NORROVIO_Druck_ProfilTrapezBetrieb")
            Case Else : Throw New UnhandledEnumValueException(_norrovioApps.BetriebsTyp)
        End Select
    End Function

    ''' <summary>
    ''' Returns the profile image for the same four operating types as the text function above, and
    ''' throws for any other value.
    ''' </summary>
    Private Function GetBewegungsprofilImage() As Bitmap
        Select Case _norrovioApps.BetriebsTyp
            Case Lastfall.KomplexeLast : Return My.Resources.Res_Regelstrecke.Lastfall_komplexe_Lasteingabe
            Case Lastfall.Dreieckbetrieb : Return My.Resources.Res_Regelstrecke.DreiecksBetrieb
            Case Lastfall.KonstDrehzahl : Return My.Resources.Res_Regelstrecke.Lastfall_konst_Geschwindigkeit
            Case Lastfall.Trapezbetrieb : Return My.Resources.Res_Regelstrecke.Lastfall_1_3Regel
            Case Else : Throw New UnhandledEnumValueException(_norrovioApps.BetriebsTyp)
        End Select

    End Function

End Class
End Namespace
