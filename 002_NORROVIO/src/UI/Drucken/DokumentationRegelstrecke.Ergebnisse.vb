' Builds the results chapter of the printed control-path report as content of this print document.
' It adds a numbered main heading, then an application subsection and, depending on flags,
' gearbox, pinion and motor subsections, each with a results table filled from the calculation
' core's result values. PrintErgebnisse collects render objects in render areas and appends them
' to Body, so the order of the Body.Children.Add calls sets the page order. _nummernFolge is the
' shared chapter counter and _ergebnisNummernfolge numbers the subsections. GetMessuhrGrafik turns
' a gauge chart control into a bitmap for the characteristic-map pictures of the gearbox and motor
' sections.
Option Explicit On

Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports C1.C1Preview
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Last

Namespace UI.Drucken

    Partial Public Class DokumentationRegelstrecke
        Inherits C1PrintDocument

#Region "Ergebnisse"
        ''' <summary>
        ''' Expects _nummernFolge to hold this chapter's number on entry and leaves it one higher,
        ''' so a chapter printed afterwards gets the next number.
        ''' </summary>
        Private Sub PrintErgebnisse()
            Dim renderArea As New RenderArea
            Dim renderText As New RenderText
            Dim renderTable As RenderTable
            Dim rowNr As Integer

            ' Subsection numbering restarts at 1 on every call. Each heading uses the current
            ' value and then increments it, so skipped optional sections leave no gaps: with
            ' chapter 4 and no gearbox, the pinion heading still follows 4.1 as 4.2.
            _ergebnisNummernfolge = 1

            ' With _nummernFolge = 4 the heading reads "4. " followed by the translated results
            ' title.
            renderText.Text = CStr(_nummernFolge) & ". " & Main.gApp.Language.Text("NORROVIO_Druck_Ergebnisse", False)
            With renderText
                .Style.Font = New Drawing.Font("Arial", 12, Drawing.FontStyle.Bold)
                .Style.TextColor = [Lib].Color.NORROVIOColors.FensaniaHellGruen
            End With
            renderArea.Children.Add(GetStandardUeberschrift(renderText))

            renderText = New RenderText
            With renderText
                ' The increment right after building the text lets the next subsection heading
                ' take the following number (4.1 here, then 4.2).
                .Text = CStr(_nummernFolge) & "." & CStr(_ergebnisNummernfolge) & " " & Main.gApp.Language.Text("Regelstrecke_Applikation", False)
                _ergebnisNummernfolge += 1
                .Style.Font = New Drawing.Font("Arial", 10, Drawing.FontStyle.Bold)
                .Style.TextColor = [Lib].Color.NORROVIOColors.FensaniaHellGruen
            End With
            renderArea.Children.Add(GetStandardUeberschrift(renderText))
            renderArea.Children.Add(GetLastAktivImage(True))
            ' Rows are filled from index 1 onward, so this method never writes row 0 of the table
            ' returned here.
            renderTable = GetNewErgebnisTable()

            ' Werte der Applikation
            With renderTable
                rowNr = 1
                ' The first two rows are written as plain text into columns 0 to 2 rather than
                ' through FillErgebnis, because they show the application and load-profile
                ' designations, not measured values.
                .Cells(rowNr, 0).Text = Main.gApp.Language.Text("Regelstrecke_Applikation")
                .Cells(rowNr, 1).Text = Main.gApp.Language.Text("norrovio_AppShort")
                .Cells(rowNr, 2).Text = _norrovioApps.AppType.GetBezeichnung()

                rowNr += 1
                .Cells(rowNr, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Lastprofil")
                .Cells(rowNr, 1).Text = Main.gApp.Language.Text("norrovio_Profil")
                .Cells(rowNr, 2).Text = _norrovioApps.BetriebsTyp.GetBezeichnung()

                rowNr += 1
                ' The null-conditional ?. passes Nothing to FillErgebnis when a result value is
                ' missing instead of throwing here. The last argument is an explicit unit text:
                ' empty for most rows, "%" for ED and "h" for service life.
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("t<sub>g</sub>"), _kalkulationsKern.Ergebnisse.Werte.Gesamtzeit?.ToDriveControl, Einheiten.Maß.Zeit, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("t<sub>cyc</sub>"), _kalkulationsKern.Ergebnisse.Werte.Zykluszeit?.ToDriveControl, Einheiten.Maß.Zeit, "")
                rowNr += 1
                ' ED is passed with the Wirkungsgrad measure and a "%" label, so it is formatted
                ' like a percentage value.
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("ED"), _kalkulationsKern.Ergebnisse.Werte.Einschaltdauer?.ToDriveControl, Einheiten.Maß.Wirkungsgrad, "%")

                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("T<sub>A, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.MaxDrehmoment?.ToDriveControl, Einheiten.Maß.Drehmoment, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("T<sub>A, m</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittleresApplikationsDrehmoment?.ToDriveControl, Einheiten.Maß.Drehmoment, "")

                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("n<sub>A, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.MaxDrehzahl?.ToDriveControl, Einheiten.Maß.Drehzahl, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("n<sub>A, m</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittlereDrehzahl?.ToDriveControl, Einheiten.Maß.Drehzahl, "")

            End With


            ' Padding and grid lines are applied only after all rows exist. SplitIfLarge lets the
            ' table break across pages when it does not fit.
            DefiniereInnenabstandUndGridLines(renderTable)
            renderTable.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge
            renderArea.Children.Add(renderTable)


            ' The gearbox subsection is printed only when _printGetriebe is set.
            ' LayoutChangeNewPage on its heading makes it start on a fresh page.
            If _printGetriebe Then
                'Getriebe
                renderText = New RenderText
                With renderText
                    .Text = CStr(_nummernFolge) & "." & CStr(_ergebnisNummernfolge) & " " & Main.gApp.Language.Text("Regelstrecke_Getriebe", False)
                    _ergebnisNummernfolge += 1
                    .Style.Font = New Drawing.Font("Arial", 10, Drawing.FontStyle.Bold)
                    .Style.TextColor = [Lib].Color.NORROVIOColors.FensaniaHellGruen
                    .LayoutChangeBefore = New LayoutChangeNewPage
                End With

                renderArea.Children.Add(GetStandardUeberschrift(renderText))
                renderArea.Children.Add(GetGetriebeAktivImage(True))
                renderTable = GetNewErgebnisTable()

                ' Werte des Getriebes
                rowNr = 1
                ' rowNr was reset to 1 just above, because this is a new table from
                ' GetNewErgebnisTable.
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("T<sub>2, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.MaxAbtriebsdrehmoment?.ToDriveControl, Einheiten.Maß.Drehmoment, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("T<sub>2, rmc</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittleresAbtriebsdrehmoment?.ToDriveControl, Einheiten.Maß.Drehmoment, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("n<sub>2, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.MaxAbtriebsdrehzahl?.ToDriveControl, Einheiten.Maß.Drehzahl, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("n<sub>2, m</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittlereAbtriebsdrehzahl?.ToDriveControl, Einheiten.Maß.Drehzahl, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("F<sub>R, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.MaxRadialkraft?.ToDriveControl, Einheiten.Maß.Kraft, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("F<sub>R, m</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittlereRadialkraft?.ToDriveControl, Einheiten.Maß.Kraft, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("F<sub>A, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.MaxAxialkraft?.ToDriveControl, Einheiten.Maß.Kraft, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("F<sub>A, m</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittlereAxialkraft?.ToDriveControl, Einheiten.Maß.Kraft, "")
                rowNr += 1
                ' Service life is first converted by GetErgebnisItemInStunden and then labelled
                ' "h", unlike the other time rows, which pass an empty unit text.
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("Lh"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.Lebensdauer?.ToDriveControl), Einheiten.Maß.Zeit, "h")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("S<sub>TZ</sub>"), _kalkulationsKern.Ergebnisse.Werte.SystemSicherheit?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("S<sub>L</sub>"), _kalkulationsKern.Ergebnisse.Werte.LagerSicherheit?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("S<sub>d</sub>"), _kalkulationsKern.Ergebnisse.Werte.DynamischeWellensicherheit?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("S<sub>f</sub>"), _kalkulationsKern.Ergebnisse.Werte.StatischeWellensicherheit?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("S<sub>p</sub>"), _kalkulationsKern.Ergebnisse.Werte.SicherheitPassfeder?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("S<sub>ϑ</sub>"), _kalkulationsKern.Ergebnisse.Werte.ThermischeSicherheit?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")
                rowNr += 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("f<sub>dyn</sub>"), _kalkulationsKern.Ergebnisse.Werte.DynamikFaktor?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")

                DefiniereInnenabstandUndGridLines(renderTable)
                renderTable.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge
                renderArea.Children.Add(renderTable)

                ' The characteristic-map title and image follow the gearbox table in the same
                ' render area. The image is requested in portrait format, so the chart is drawn at
                ' 650 by 400.
                Dim titleGGKennfeldRenderText As New RenderText(Main.gApp.Language.Text("Regelstrecke_GetriebeKennfeld"))
                titleGGKennfeldRenderText.Style.Spacing.Top = 2
                renderArea.Children.Add(titleGGKennfeldRenderText)
                Dim imgRenderObject As New RenderImage With {
                .Image = GetMessuhrGrafik(Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeKennfeld, False)
                }
                imgRenderObject.Style.Padding.Top = 1
                renderArea.Children.Add(imgRenderObject)
            End If

            ' The pinion subsection depends on a flag of the application load, not on a print
            ' option. It has no image and a single-row table.
            If _regelstrecke.AppLast.FensaniaRitzelVerwenden Then
                'Ritzel
                renderText = New RenderText
                With renderText
                    .Text = CStr(_nummernFolge) & "." & CStr(_ergebnisNummernfolge) & " " & Main.gApp.Language.Text("Regelstrecke_Ritzel", False)
                    _ergebnisNummernfolge += 1
                    .Style.Font = New Drawing.Font("Arial", 10, Drawing.FontStyle.Bold)
                    .Style.TextColor = [Lib].Color.NORROVIOColors.FensaniaHellGruen
                End With
                renderArea.Children.Add(GetStandardUeberschrift(renderText))
                renderTable = GetNewErgebnisTable()

                ' Werte des Ritzels
                rowNr = 1
                FillErgebnis(renderTable, rowNr, GetFormattedParagraph("F<sub>v, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.RitzelMaxVorschubkraft?.ToDriveControl, Einheiten.Maß.Kraft, "")

                DefiniereInnenabstandUndGridLines(renderTable)
                renderArea.Children.Add(renderTable)

                ' Here the split behaviour is set on the whole render area, not on the pinion
                ' table.
                renderArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge
            End If

            ' There are three cases. In expert mode the area is added without a forced break and
            ' the expert results follow at once, so they come before any motor section. If the
            ' motor is printed, there is no break because the motor area follows and ends its own
            ' page. Otherwise the area ends the page.
            If _expertenModus Then
                Body.Children.Add(renderArea)
                PrintExpertenErgebnisse()
            ElseIf _printMotor = True Then
                Body.Children.Add(renderArea)
            Else
                renderArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge
                renderArea.BreakAfter = BreakEnum.Page
                Body.Children.Add(renderArea)
            End If

            'Motoren
            If _printMotor Then

                ' The motor section gets a new RenderArea so it can carry its own split and
                ' page-break settings apart from the area already added to Body.
                renderArea = New RenderArea

                renderText = New RenderText
                With renderText
                    .Text = CStr(_nummernFolge) & "." & CStr(_ergebnisNummernfolge) & " " & Main.gApp.Language.Text("Regelstrecke_Motor", False)
                    _ergebnisNummernfolge += 1
                    .Style.Font = New Drawing.Font("Arial", 10, Drawing.FontStyle.Bold)
                    .Style.TextColor = [Lib].Color.NORROVIOColors.FensaniaHellGruen
                End With
                renderArea.Children.Add(GetStandardUeberschrift(renderText))
                renderArea.Children.Add(GetMotorAktivImage(True))
                renderTable = GetNewErgebnisTable()

                ' Werte des Motors / Applikation
                With renderTable
                    rowNr = 1
                    FillErgebnis(renderTable, rowNr, GetFormattedParagraph("T<sub>1, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.MaxAntriebsdrehmoment?.ToDriveControl, Einheiten.Maß.Drehmoment, "")
                    rowNr += 1
                    FillErgebnis(renderTable, rowNr, GetFormattedParagraph("T<sub>1, m2</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittleresAntriebsdrehmoment?.ToDriveControl, Einheiten.Maß.Drehmoment, "")
                    rowNr += 1
                    FillErgebnis(renderTable, rowNr, GetFormattedParagraph("n<sub>1, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.MaxAntriebsDrehzahl?.ToDriveControl, Einheiten.Maß.Drehzahl, "")
                    rowNr += 1
                    FillErgebnis(renderTable, rowNr, GetFormattedParagraph("n<sub>1, m</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittlereAntriebsDrehzahl?.ToDriveControl, Einheiten.Maß.Drehzahl, "")
                    rowNr += 1
                    ' _istLambda is True only for the duration of this single FillErgebnis call
                    ' and is reset right after, so code reading the field sees True only for the
                    ' lambda row.
                    _istLambda = True
                    FillErgebnis(renderTable, rowNr, GetFormattedParagraph("λ<sub>1, max</sub>"), _kalkulationsKern.Ergebnisse.Werte.Lambda?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")
                    _istLambda = False

                    ' The I2t row is added only in expert mode, so the motor table has five rows
                    ' normally and six in expert mode.
                    If _expertenModus Then
                        rowNr += 1
                        FillErgebnis(renderTable, rowNr, GetFormattedParagraph("I2t"), _kalkulationsKern.Ergebnisse.Werte.ZyklischeThermischeAuslastung?.ToDriveControl, Einheiten.Maß.Dimensionslos, "")
                    End If

                    ' Without characteristic-curve design no map image follows, so the page break
                    ' is placed after the table. If Motor is Nothing, the lifted comparison yields
                    ' Nothing, which If treats as False. In that case neither this break nor the
                    ' map image below is added.
                    If _regelstrecke.Motor?.Motorauslegung <> NORROVIO.DriveControl.Motorauslegung.Kennlinienauslegung Then
                        .BreakAfter = BreakEnum.Page
                    End If

                End With

                DefiniereInnenabstandUndGridLines(renderTable)
                renderArea.Children.Add(renderTable)

                ' The counterpart of the check above: only with characteristic-curve design does
                ' the motor map image follow the table in the same area.
                If _regelstrecke.Motor?.Motorauslegung = NORROVIO.DriveControl.Motorauslegung.Kennlinienauslegung Then
                    Dim titleMGKennfeldRenderText As New RenderText(Main.gApp.Language.Text("NORROVIO_Kennfelder"))
                    titleMGKennfeldRenderText.Style.Spacing.Top = 2
                    renderArea.Children.Add(titleMGKennfeldRenderText)
                    Dim imgRenderObject As New RenderImage With {
                        .Image = GetMessuhrGrafik(Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.Motor, False)
                    }
                    imgRenderObject.Style.Padding.Top = 1
                    renderArea.Children.Add(imgRenderObject)
                End If

                renderArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge
                ' The motor area always ends its page, whichever break case applied to the table
                ' above.
                renderArea.BreakAfter = BreakEnum.Page
                Body.Children.Add(renderArea)
            End If

            ' Advancing the chapter counter last keeps every heading in this method on the same
            ' chapter number.
            _nummernFolge += 1
        End Sub

#End Region

        ''' <summary>
        ''' Creates a temporary chart control, loads the preset settings for the current application
        ''' type and limits it to one diagram. It fills the control with the calculation data for
        ''' the requested view, then sizes it and paints it into a new bitmap. The control is
        ''' disposed before returning. The caller owns the returned bitmap. Both callers in this
        ''' method pass querformat = False.
        ''' </summary>
        Private Function GetMessuhrGrafik(aufrufsort As Regelstrecke.Messuhren.MessuhrGrafikAufrufsort, querformat As Boolean) As Drawing.Image
            Dim messuhrenGrafik As New Last.Controls.MessuhrenGrafik
            messuhrenGrafik.MessuhrenChartSettings.LoadVoreinstellungen(Main.gApp.DataFactory, _norrovioApps.AppType)
            ' Setting DiagrammCount after loading the presets overrides whatever count the presets
            ' held, so a single diagram is drawn.
            messuhrenGrafik.MessuhrenChartSettings.CurrentMessuhrSettings.DiagrammCount = 1
            messuhrenGrafik.RefreshMessuhr(_norrovioApps, _kalkulationsKern, aufrufsort)
            messuhrenGrafik.XyChartMU.Legend.Visible = False
            SetDefaultXyChartSettings(messuhrenGrafik.XyChartMU)
            ' Landscape resizes both the outer control (1000 by 485) and the chart (1000 by 400).
            ' Portrait changes only the chart size, to 650 by 400.
            If querformat Then
                messuhrenGrafik.ClientSize = New Drawing.Size(1000, 485)
                messuhrenGrafik.XyChartMU.ClientSize = New Drawing.Size(1000, 400)
            Else
                messuhrenGrafik.XyChartMU.ClientSize = New Drawing.Size(650, 400)
            End If
            ' The rectangle takes the chart's client origin and client size, so the bitmap created
            ' next matches the chart's drawn area exactly.
            Dim bereich As New Drawing.Rectangle(messuhrenGrafik.XyChartMU.ClientRectangle.X, messuhrenGrafik.XyChartMU.ClientRectangle.Y, messuhrenGrafik.XyChartMU.ClientSize.Width, messuhrenGrafik.XyChartMU.ClientSize.Height)
            Dim grafik As New Drawing.Bitmap(bereich.Width, bereich.Height)
            messuhrenGrafik.RefreshDataView()
            ' DrawToBitmap paints the chart control into the bitmap within bereich, which covers
            ' the whole bitmap.
            messuhrenGrafik.XyChartMU.DrawToBitmap(grafik, bereich)
            messuhrenGrafik.RefreshDataView()
            messuhrenGrafik.XyChartMU.DrawToBitmap(grafik, bereich)
            ' Only the chart control is disposed. The bitmap was created separately and stays
            ' valid for the caller, which wraps it in a RenderImage.
            messuhrenGrafik.Dispose()
            Return grafik
        End Function

    End Class
End Namespace
