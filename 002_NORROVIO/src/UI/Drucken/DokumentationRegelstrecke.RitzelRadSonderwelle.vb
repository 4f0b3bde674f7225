' Builds three print sections of a documentation print document: the pinion, the wheel and the
' special output shaft Op8. Each section appends a heading, optionally an image, a bold
' sub-heading and a three-column table to Body. In each table, column 0 holds a translated label,
' column 1 the formula symbol and column 2 the formatted value. The pinion and wheel sections
' share _druckType and _nummernFolge. In gear documentation mode they print unnumbered headings
' and no page break; otherwise they number each heading and break the page after the table, and
' they increment the counter in every mode. The Op8 section reads its data from _kalkulationsKern
' instead of _regelstrecke and takes no part in numbering or page breaks.
Imports ImageMagick
Imports NORROVIO.Calc
Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Color
Imports NORROVIO.UI.CalcUI
Imports C1.C1Preview
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Extensions
Imports Nova.Tools

Namespace UI.Drucken
Partial Public Class DokumentationRegelstrecke
    Inherits C1PrintDocument

#Region "Member Variablen"
#End Region

#Region "Ritzel Printer"

    ''' <summary>
    ''' Prints the pinion section from _regelstrecke.AppLast.RitzelKalkulation, filling table rows 1
    ''' to 7. It works whether or not a pinion has been chosen: without one, only the labels and
    ''' symbols are printed.
    ''' </summary>
    Private Sub PrintRitzel()

        Dim overview As New RenderText()
        ' In gear documentation mode the heading is the plain text; otherwise the running counter
        ' is prefixed, so with _nummernFolge = 3 the heading reads "3. " followed by the
        ' translated text.
        If _druckType = DruckType.DokumentationGetriebe Then : overview.Text = gApp.Language.Text("Regelstrecke_Ritzel")
        Else : overview.Text = _nummernFolge & ". " & gApp.Language.Text("Regelstrecke_Ritzel")
        End If
        overview.Style.Font = New Font("Arial", 12, FontStyle.Bold)

        ' GetStandardUeberschrift wraps the heading before it is added, so the pinion heading gets
        ' the same common treatment as the wheel heading.
        Body.Children.Add(GetStandardUeberschrift(overview))

        ' Bild einfügen
        Dim bild As Bitmap
        ' Without a pinion no type image is printed; the table below then shows only labels and
        ' symbols.
        If _regelstrecke.AppLast.RitzelKalkulation?.Ritzel IsNot Nothing Then
            ' Only the three listed pinion types have a picture resource. Any other type string
            ' throws, and the exception leaves this method, so the rest of the print is not built.
            Select Case _regelstrecke.AppLast.RitzelKalkulation.Ritzel.Ritzel_Typ
                Case "PK1"
                    bild = My.Resources.Res_ScreenTips.Ritzeltyp_PK1
                Case "PM1"
                    bild = My.Resources.Res_ScreenTips.Ritzeltyp_PM1
                Case "PM2"
                    bild = My.Resources.Res_ScreenTips.Ritzeltyp_PM2

                Case Else
                    Throw New Exception($"Unhandled Ritzel Typ: {_regelstrecke.AppLast.RitzelKalkulation.Ritzel.Ritzel_Typ}")
            End Select

            ' The bitmap is converted to an ImageMagick image only to resize it. That image is
            ' disposed at End Using, after ToBitmap has produced the bitmap that RenderImage
            ' receives.
            Using bildMagick As MagickImage = bild.ToMagickImage
                ' Bild verkleinern
                bildMagick.Scale(210UI, 131UI)
                Dim renderbild As New RenderImage(bildMagick.ToBitmap())
                Body.Children.Add(renderbild)
            End Using
        End If

        overview = New RenderText()
        overview.Text = gApp.Language.Text("Regelstrecke_RitzelDaten")
        With overview
            .Style.Font = New Font("Arial", 10, FontStyle.Bold)
            .Style.Padding.Top = 3
        End With

        Body.Children.Add(overview)

        ' GetNewTable is given the section colour; the wheel and Op8 tables use the same colour,
        ' so all three sections look alike.
        Dim table As RenderTable = GetNewTable(NORROVIOColors.AcmeGruen)

        With table
            Dim ModulIDEinheit As Short = GetRitzelEinheitenId("Modul")
            ' Each value is built whether or not a pinion exists: the null-conditional chain plus
            ' If(..., 0) turns a missing pinion into 0, so the unit conversion never receives
            ' Nothing. The unit is looked up per field through GetRitzelEinheitenId and the unit
            ' repository, and ToAnzeigeWert converts the stored value into the display unit.
            Dim Getriebe_Aktueller_RitzelModul As TechnischerWert = CType(If(_regelstrecke.AppLast.RitzelKalkulation?.Ritzel?.Modul, 0), Double).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Maß.Länge, ModulIDEinheit), Maß.Länge).ToAnzeigeWert()

            Dim WinkelIDEinheit As Short = GetRitzelEinheitenId("Schraegungswinkel")
            Dim getriebe_Aktueller_RitzelSchraegungswinkel As TechnischerWert = CType(If(_regelstrecke.AppLast.RitzelKalkulation?.Ritzel?.Schraegungswinkel, 0), Double).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Maß.Winkel, WinkelIDEinheit), Maß.Winkel).ToAnzeigeWert()
            'Ritzel Waelzkreisdurchmesser

            Dim Waelzkreisdurchmesser_EinheitenID As Short = GetRitzelEinheitenId("Waelzkreisdurchmesser")
            Dim Getriebe_Aktueller_Ritzel_Waelzkreisdurchmesser As TechnischerWert = CType(If(_regelstrecke.AppLast.RitzelKalkulation?.Ritzel?.Waelzkreisdurchmesser, 0), Double).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Maß.Länge, Waelzkreisdurchmesser_EinheitenID), Maß.Länge).ToAnzeigeWert()
            Dim jritzelEinheitenID As Short = GetRitzelEinheitenId("J_Ritzel")
            Dim _jAktueller_Ritzel As TechnischerWert = CType(If(_regelstrecke.AppLast.RitzelKalkulation?.Ritzel?.J_Ritzel, 0), Double).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Maß.Trägheit, jritzelEinheitenID), Maß.Trägheit).ToAnzeigeWert()

            ' Column 0 carries the translated row labels; the row order here must match the
            ' symbols in column 1 and the values in column 2.
            .Cells(1, 0).Text = gApp.Language.Text("Regelstrecke_Ritzel_RitzelTyp")
            .Cells(2, 0).Text = gApp.Language.Text("Regelstrecke_Ritzel_Modul")
            .Cells(3, 0).Text = gApp.Language.Text("Regelstrecke_Ritzel_Zaehnezahl")
            .Cells(4, 0).Text = gApp.Language.Text("Regelstrecke_Ritzel_Schraegungswinkel")
            .Cells(5, 0).Text = gApp.Language.Text("RitzelTabelle_Ritzel_Profilverschiebung")
            .Cells(6, 0).Text = gApp.Language.Text("RitzelTabelle_Ritzel_Waelzkreisdurchmesser")
            .Cells(7, 0).Text = gApp.Language.Text("norrovio_lblMassentraegheit")

            ' m_n
            Dim formula As New RenderParagraph()
            ' Symbols are built as RenderParagraph objects rather than plain text, so that a
            ' subscript can be set; this one prints m with a subscript n.
            With formula.Content
                .AddText("m")
                .AddText("n", TextPositionEnum.Sub)
            End With
            .Cells(2, 1).RenderObject = formula

            ' z_p
            formula = New RenderParagraph()
            With formula.Content
                .AddText("z")
                .AddText("p", TextPositionEnum.Sub)
            End With
            .Cells(3, 1).RenderObject = formula

            'Ritzel Schraegungswinkel
            formula = New RenderParagraph()
            formula.Content.AddText("ß")
            .Cells(4, 1).RenderObject = formula

            ' x ist Profilverschiebung
            formula = New RenderParagraph()
            formula.Content.AddText("x")
            .Cells(5, 1).RenderObject = formula

            ' d0 Ritzel Waelzkreisdurchmesser
            formula = New RenderParagraph()
            With formula.Content
                .AddText("d")
                .AddText("0", TextPositionEnum.Sub)
            End With
            .Cells(6, 1).RenderObject = formula


            ' J p  Massentraegheit 
            formula = New RenderParagraph()
            With formula.Content
                .AddText("J")
                .AddText("p", TextPositionEnum.Sub)
            End With
            .Cells(7, 1).RenderObject = formula

            ' Values are written only when a pinion exists. Otherwise column 2 stays empty, and
            ' the zero placeholders computed above never reach the page.
            If _regelstrecke.AppLast.RitzelKalkulation?.Ritzel IsNot Nothing Then
                .Cells(1, 2).Text = _regelstrecke.AppLast.RitzelKalkulation.Ritzel.Ritzel_Typ

                ' String.Format with a single "{0}" passes the formatted string through unchanged;
                ' GetZahlMitEinheitFormatiert appends the display unit.
                .Cells(2, 2).Text = String.Format("{0}", ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(Getriebe_Aktueller_RitzelModul))
                ' The tooth count and the profile shift are printed with GetZahlFormatiert and no
                ' unit, because they are used directly and not turned into a TechnischerWert.
                .Cells(3, 2).Text = ZahlenformatManager.Instance.GetZahlFormatiert(_regelstrecke.AppLast.RitzelKalkulation.Ritzel.Zaehnezahl)
                .Cells(4, 2).Text = String.Format("{0}", ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(getriebe_Aktueller_RitzelSchraegungswinkel))
                .Cells(5, 2).Text = ZahlenformatManager.Instance.GetZahlFormatiert(_regelstrecke.AppLast.RitzelKalkulation.Ritzel.Profilverschiebung)

                .Cells(6, 2).Text = String.Format("{0}", ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(Getriebe_Aktueller_Ritzel_Waelzkreisdurchmesser))
                .Cells(7, 2).Text = String.Format("{0}", ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(_jAktueller_Ritzel))

            End If

        End With
        ' Inner padding and grid lines are applied after all cells are filled, so they cover every
        ' row that was written.
        DefiniereInnenabstandUndGridLines(table)

        ' The page break is set only outside gear documentation mode; in that mode the pinion and
        ' wheel sections follow one another on the same page flow.
        If _druckType <> DruckType.DokumentationGetriebe Then
            table.BreakAfter = BreakEnum.Page
        End If

        Body.Children.Add(table)
        ' The counter rises even in gear documentation mode, where it is not shown, so every
        ' numbered heading that follows moves up by one.
        _nummernFolge += 1

    End Sub

#End Region

#Region "Rad Printer"

    ''' <summary>
    ''' Prints the wheel section from _regelstrecke.AppLast.RadKalkulation with the same layout
    ''' rules as the pinion section. The image is always the same resource, whatever the wheel data.
    ''' </summary>
    Private Sub PrintRad()

        Dim overview As New RenderText()
        If _druckType = DruckType.DokumentationGetriebe Then : overview.Text = gApp.Language.Text("Regelstrecke_Rad")
        Else : overview.Text = _nummernFolge & ". " & gApp.Language.Text("Regelstrecke_Rad")
        End If
        overview.Style.Font = New Font("Arial", 12, FontStyle.Bold)

        Body.Children.Add(GetStandardUeberschrift(overview))

        ' Bild einfügen
        Dim bild As New RenderImage(My.Resources.Res_Dokumentation.NGV_Rad_250_ohne_Schatten)
        Body.Children.Add(bild)

        overview = New RenderText()
        overview.Text = gApp.Language.Text("Regelstrecke_RadDaten")
        With overview
            .Style.Font = New Font("Arial", 10, FontStyle.Bold)
            .Style.Padding.Top = 3
        End With

        Body.Children.Add(overview)

        Dim table As RenderTable = GetNewTable(NORROVIOColors.AcmeGruen)


        With table
            Dim _radDurchmesserUnitID_DrehstarrKraft As Short = GetRadEinheitenId("Durchmesser")

            ' As in the pinion section, a missing wheel yields 0 through If(..., 0). The unit id
            ' for each field comes from GetRadEinheitenId, and the quantity type (length, inertia,
            ' mass) chooses which unit the repository returns.
            Dim aktuellesGetriebe_Aktueller_Rad_Durchmesser As TechnischerWert = CType(If(_regelstrecke.AppLast.RadKalkulation?.Rad?.Durchmesser, 0), Double).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Maß.Länge, _radDurchmesserUnitID_DrehstarrKraft), Maß.Länge).ToAnzeigeWert()
            Dim _LastangriffUnitID_DrehstarrKraft As Short = GetRadEinheitenId("Lastangriff")
            Dim aktuellesGetriebe_Aktueller_Radlastangriff As TechnischerWert = CType(If(_regelstrecke.AppLast.RadKalkulation?.Rad?.Lastangriff, 0), Double).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Maß.Länge, _LastangriffUnitID_DrehstarrKraft), Maß.Länge).ToAnzeigeWert()
            Dim _radmassentraegheitUnitID_DrehstarrKraft As Short = GetRadEinheitenId("Massentraegheit")
            Dim aktuellesGetriebe_Aktueller_Radmassentraegheit As TechnischerWert = CType(If(_regelstrecke.AppLast.RadKalkulation?.Rad?.Massentraegheit, 0), Double).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Maß.Trägheit, _radmassentraegheitUnitID_DrehstarrKraft), Maß.Trägheit).ToAnzeigeWert()
            Dim _radmasseUnitID As Short = GetRadEinheitenId("Masse")
            Dim aktuellesGetriebe_Aktueller_Radmasse As TechnischerWert = CType(If(_regelstrecke.AppLast.RadKalkulation?.Rad?.Masse, 0), Double).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Maß.Masse, _radmasseUnitID), Maß.Masse).ToAnzeigeWert()

            ' Row 1 is a name row: it has no symbol, and its value comes from GetRadBenennung.
            .Cells(1, 0).Text = gApp.Language.Text("NORROVIO_Druck_Name")
            .Cells(2, 0).Text = gApp.Language.Text("norrovio_MTR_Durchmesser")
            .Cells(3, 0).Text = gApp.Language.Text("norrovio_lblALN_x2")
            .Cells(4, 0).Text = gApp.Language.Text("norrovio_lblMassentraegheit")
            .Cells(5, 0).Text = gApp.Language.Text("Maß_Masse")
            .Cells(6, 0).Text = gApp.Language.Text("norrovio_TTReibkoeffizient")
            .Cells(7, 0).Text = gApp.Language.Text("norrovio_lblFan_Rollwiderstand")

            'Durchmesser des Rades
            Dim formula As New RenderParagraph()
            With formula.Content
                .AddText("d")
                .AddText("r", TextPositionEnum.Sub)
            End With
            .Cells(2, 1).RenderObject = formula

            'Lastangriff
            formula = New RenderParagraph()
            formula.Content.AddText("A")
            .Cells(3, 1).RenderObject = formula

            'Massentraegheitsmoment
            formula = New RenderParagraph()
            formula.Content.AddText("J")
            .Cells(4, 1).RenderObject = formula

            'Masse des Rades
            formula = New RenderParagraph()
            formula.Content.AddText("m")
            .Cells(5, 1).RenderObject = formula

            ' Reibkoeffizient Mü
            formula = New RenderParagraph()
            formula.Content.AddText("µ")
            .Cells(6, 1).RenderObject = formula

            ' Rollwiderstand cR
            formula = New RenderParagraph()
            With formula.Content
                .AddText("c")
                .AddText("R", TextPositionEnum.Sub)
            End With
            .Cells(7, 1).RenderObject = formula

            If _regelstrecke.AppLast.RadKalkulation?.Rad IsNot Nothing Then

                ' The name is filled only inside this check, so GetRadBenennung is not called when
                ' there is no wheel.
                .Cells(1, 2).Text = GetRadBenennung()

                .Cells(2, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(aktuellesGetriebe_Aktueller_Rad_Durchmesser)
                .Cells(3, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(aktuellesGetriebe_Aktueller_Radlastangriff)
                .Cells(4, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(aktuellesGetriebe_Aktueller_Radmassentraegheit)
                .Cells(5, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(aktuellesGetriebe_Aktueller_Radmasse)

                ' The friction coefficient and the rolling resistance are unitless factors, so
                ' they are printed as bare numbers.
                .Cells(6, 2).Text = ZahlenformatManager.Instance.GetZahlFormatiert(_regelstrecke.AppLast.RadKalkulation.Rad.Reibkoeffizient)
                .Cells(7, 2).Text = ZahlenformatManager.Instance.GetZahlFormatiert(_regelstrecke.AppLast.RadKalkulation.Rad.Rollwiderstand)

            End If

        End With
        DefiniereInnenabstandUndGridLines(table)

        ' The page break follows the same mode rule as the pinion table.
        If _druckType <> DruckType.DokumentationGetriebe Then
            table.BreakAfter = BreakEnum.Page
        End If

        Body.Children.Add(table)
        ' Increments the counter after the wheel section, exactly as the pinion section does.
        _nummernFolge += 1

    End Sub

#End Region
    'Sonderwelle Op8

#Region "Sonderwelle Op8 Printer"

    ''' <summary>
    ''' Prints the special output shaft Op8. Unlike the other two sections, the heading is added
    ''' directly without GetStandardUeberschrift, carries no number, uses a top padding of 2, and no
    ''' page break or counter change follows.
    ''' </summary>
    Private Sub PrintSonderwelleOp8()

        Dim overview As New RenderText()

        overview.Text = gApp.Language.Text("NORROVIO_OP8_Doku")
        With overview
            .Style.Font = New Font("Arial", 12, FontStyle.Bold)
            .Style.Padding.Top = 2
        End With
        Body.Children.Add(overview)


        Dim table As RenderTable = GetNewTable(NORROVIOColors.AcmeGruen)

        ' The shaft comes from _kalkulationsKern.Regelstrecke and is used without a null check.
        ' The caller must therefore call this method only when a SonderAbtriebswelle is present,
        ' or the first property access fails.
        Dim op8 As SonderAbtriebswelle = _kalkulationsKern.Regelstrecke.SonderAbtriebswelle

        ' Stored dimensions are read as millimetres (LaengeMM) and converted to the display length
        ' unit, so a D3 of 40 mm appears in whatever length unit the user has chosen.
        Dim d3 = New TechnischerWert(op8.D3, Einheitensystem.Instance.LaengeMM, Maß.Länge).ToAnzeigeWert()
        Dim d4 = New TechnischerWert(op8.D4, Einheitensystem.Instance.LaengeMM, Maß.Länge).ToAnzeigeWert()
        Dim r = New TechnischerWert(op8.R, Einheitensystem.Instance.LaengeMM, Maß.Länge).ToAnzeigeWert()
        Dim l3 = New TechnischerWert(op8.L3, Einheitensystem.Instance.LaengeMM, Maß.Länge).ToAnzeigeWert()
        Dim l4 = New TechnischerWert(op8.L4, Einheitensystem.Instance.LaengeMM, Maß.Länge).ToAnzeigeWert()

        With table
            .Cells(1, 0).Text = gApp.Language.Text("norrovio_lblWellendurchm")
            ' The symbols here are plain cell text with no subscripts, unlike the RenderParagraph
            ' symbols in the other two sections.
            .Cells(1, 1).Text = "D3"
            .Cells(1, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(d3)

            .Cells(2, 0).Text = gApp.Language.Text("norrovio_OP8_D4")
            .Cells(2, 1).Text = "D4"
            .Cells(2, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(d4)

            .Cells(3, 0).Text = gApp.Language.Text("norrovio_OP8_R")
            .Cells(3, 1).Text = "R"
            .Cells(3, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(r)

            .Cells(4, 0).Text = gApp.Language.Text("norrovio_OP8_L3")
            .Cells(4, 1).Text = "L3"
            .Cells(4, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(l3)

            .Cells(5, 0).Text = gApp.Language.Text("norrovio_OP8_L4")
            .Cells(5, 1).Text = "L4"
            .Cells(5, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(l4)

            ' The material row has no symbol and no unit; column 2 takes the stored material text
            ' as it is.
            .Cells(6, 0).Text = gApp.Language.Text("norrovio_Werkstoff")
            .Cells(6, 2).Text = op8.Werkstoff


            ' Only variant "A" adds the three extra rows L5, L6 and B (rows 7 to 9). For every
            ' other value of op8.OP the table ends at row 6.
            If op8.OP = "A" Then

                ' These values are converted only inside the branch, so L5, L6 and B are read only
                ' for variant "A".
                Dim l5 = New TechnischerWert(op8.L5, Einheitensystem.Instance.LaengeMM, Maß.Länge).ToAnzeigeWert()
                Dim l6 = New TechnischerWert(op8.L6, Einheitensystem.Instance.LaengeMM, Maß.Länge).ToAnzeigeWert()
                Dim b = New TechnischerWert(op8.B, Einheitensystem.Instance.LaengeMM, Maß.Länge).ToAnzeigeWert()

                .Cells(7, 0).Text = gApp.Language.Text("norrovio_OP8_L5")
                .Cells(7, 1).Text = "L5"
                .Cells(7, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(l5)

                .Cells(8, 0).Text = gApp.Language.Text("norrovio_OP8_L6")
                .Cells(8, 1).Text = "L6"
                .Cells(8, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(l6)

                .Cells(9, 0).Text = gApp.Language.Text("norrovio_OP8_B")
                .Cells(9, 1).Text = "B"
                .Cells(9, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(b)

            End If


        End With

        ' Padding and grid lines are applied after the optional rows, so they also cover rows 7 to
        ' 9 when those are present.
        DefiniereInnenabstandUndGridLines(table)


        Body.Children.Add(table)
    End Sub

#End Region

    ''' <summary>
    ''' Works as a pre-increment for table row counters. The caller's variable is raised by one, and
    ''' the new value is returned so it can be used directly as an index: with rowIndex = 3, the
    ''' variable becomes 4 and 4 is returned.
    ''' </summary>
    Private Function Increment(ByRef rowIndex As Integer) As Integer
        rowIndex += 1
        Return rowIndex
    End Function

End Class
End Namespace
