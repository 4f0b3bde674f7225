' Appends the expert-mode result sections to the print document body, one block per topic. Every
' block follows the same pattern: a numbered bold heading, a table from GetNewErgebnisTable filled
' row by row through FillErgebnis, then padding and grid lines, and finally the area is added to
' Body. Section numbers come from the shared fields _nummernFolge and _ergebnisNummernfolge, and
' the second one advances with each heading, so the numbering depends on what was printed before
' and on the order of blocks here. Values come from _kalkulationsKern.Ergebnisse.Werte through
' null-conditional access, so a missing result reaches FillErgebnis as Nothing. The pinion block
' is optional, and _printMotor together with FensaniaRitzelVerwenden decides where a page break
' follows.
Imports Nova.LanguageTexts
Imports NORROVIO.Lib.Color
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Enums
Imports NORROVIO.DriveControl.Core
Imports NORROVIO.DriveControl.Core.Werte
Imports NORROVIO.DriveControl.Core.Auswahllisten
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Lib.NORROVIO_Enum
Imports C1.C1Preview
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.Calc.Core

Namespace UI.Drucken
    Partial Public Class DokumentationRegelstrecke
        Inherits C1PrintDocument

#Region "Fields"

#End Region

#Region "Ergebnisse Experte"

        ''' <summary>
        ''' Builds all expert result blocks in a fixed order and adds each one to Body as soon as it
        ''' is complete, so the order of the blocks below is the order on paper. The running area,
        ''' title and table variables are reused and reassigned for every block.
        ''' </summary>
        Private Sub PrintExpertenErgebnisse()
            Dim dataArea As New RenderArea
            Dim title As New RenderText
            Dim table As RenderTable
            With title
                ' The heading number is formed before the counter is advanced. For example, with
                ' _nummernFolge = 4 and _ergebnisNummernfolge = 1 the text reads "4.1 …" and the
                ' counter becomes 2, so the next block is headed "4.2". Moving the increment above
                ' the text would shift every number by one.
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("NORROVIO_Verzahnung")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            ' The heading is added to the area before the table so that it renders above it inside
            ' the same area.
            dataArea.Children.Add(GetStandardUeberschrift(title))

            ' Each block gets its own fresh table, so row numbers restart for every section.
            table = GetNewErgebnisTable()

            ' The row index for this block is advanced only through Increment(reihe), and only for
            ' a stage that matches a case. As a result, rows are produced only for the gear stages
            ' that actually exist.
            Dim reihe = 0
            ' Rows follow the stage keys of the torque gearbox. Keys 1 to 3 map to the planetary
            ' stage lifetimes and key 4 maps to the angle stage. Any other key adds no row, and an
            ' empty stage collection leaves a table with a heading and no rows.
            For Each verzahnungsstufe In _kalkulationsKern.DrehmomentRechner.DrehmomentGetriebe.Stufen
                Select Case verzahnungsstufe.Key
                    Case 1
                        ' The ?. operator yields Nothing when the stage lifetime was not
                        ' calculated. That Nothing is what GetErgebnisItemInStunden then receives,
                        ' and its result is shown with unit text "h".
                        FillErgebnis(table, Increment(reihe), GetFormattedParagraph("Lh<sub>PS1</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.VerzahnungPlanetenstufe1_Lebensdauer?.ToDriveControl()), Maß.Zeit, "h")
                    Case 2
                        FillErgebnis(table, Increment(reihe), GetFormattedParagraph("Lh<sub>PS2</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.VerzahnungPlanetenstufe2_Lebensdauer?.ToDriveControl()), Maß.Zeit, "h")
                    Case 3
                        FillErgebnis(table, Increment(reihe), GetFormattedParagraph("Lh<sub>PS3</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.VerzahnungPlanetenstufe3_Lebensdauer?.ToDriveControl()), Maß.Zeit, "h")
                    Case 4
                        FillErgebnis(table, Increment(reihe), GetFormattedParagraph("Lh<sub>WI</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.VerzahnungWinkelstufe_Lebensdauer?.ToDriveControl()), Maß.Zeit, "h")
                End Select
            Next
            ' Padding and grid lines are applied only after the rows are filled, as in every block
            ' below.
            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            ' SplitIfLarge keeps the area together and splits it only when it is larger than a
            ' page, so the heading stays with its table.
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            ' Adding the area to Body fixes its position in the printed output; blocks appear in
            ' the order they are added.
            Body.Children.Add(dataArea)

            '-----------------------------------------------
            'AWL Daten
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("norrovio_lblAWLDaten")}"
                _ergebnisNummernfolge += 1

                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            ' From here on, rows start at index 1 and advance through explicit increments rather
            ' than through Increment.
            Dim i As Integer = 1
            ' The bearing lifetimes for sides A and B are converted to hours in the same way as
            ' the gear lifetimes above.
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hA</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10AbtriebswelleA?.ToDriveControl()), Maß.Zeit, "h")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hB</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10AbtriebswelleB?.ToDriveControl()), Maß.Zeit, "h")
            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)

            '-----------------------------------------------
            'PL Daten
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("norrovio_lblPLDaten")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            i = 1
            ' All three planetary stage rows are printed every time, whatever the number of stages
            ' in the gearbox. This differs from the first block, which follows the stage
            ' collection.
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hpl1</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10Planetenradstufe1?.ToDriveControl()), Maß.Zeit, "h")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hpl2</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10Planetenradstufe2?.ToDriveControl()), Maß.Zeit, "h")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hpl3</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10Planetenradstufe3?.ToDriveControl()), Maß.Zeit, "h")

            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)

            '-----------------------------------------------
            'WSL Daten
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("norrovio_lblWSLDaten")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            i = 1
            ' Four fixed rows: the input side (A and B) and the output side (A and B) of the angle
            ' drive, all shown in hours.
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hAnA</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10WinkelantriebA?.ToDriveControl()), Maß.Zeit, "h")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hAnB</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10WinkelantriebB?.ToDriveControl()), Maß.Zeit, "h")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hAbA</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10WinkelabtriebA?.ToDriveControl()), Maß.Zeit, "h")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hAbB</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10WinkelabtriebB?.ToDriveControl()), Maß.Zeit, "h")

            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)


            '-----------------------------------------------
            'Planetenträger
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("norrovio_lblPlTrDaten")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            i = 1
            ' A single-row block. The heading counter still advances, so every block consumes one
            ' section number.
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hT</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10Planetentraeger?.ToDriveControl()), Maß.Zeit, "h")
            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)

            '-----------------------------------------------
            'Antriebsritzel
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("norrovio_lblAnRizDaten")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            i = 1
            ' A single row for the drive pinion lifetime, in hours.
            FillErgebnis(table, i, GetFormattedParagraph("L<sub>10hM</sub>"), GetErgebnisItemInStunden(_kalkulationsKern.Ergebnisse.Werte.L10Antriebsritzel?.ToDriveControl()), Maß.Zeit, "h")
            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)


            '-----------------------------------------------
            'Zusatzinformationen Expertenmodus
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("Regelstrecke_Experte_Zusatzinformationen")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            i = 1
            ' Torques are passed without hour conversion and with an empty unit text. Here the Maß
            ' argument carries the quantity type of the value instead.
            FillErgebnis(table, i, GetFormattedParagraph("T<sub>A, m1</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittleresDrehmoment1?.ToDriveControl(), Maß.Drehmoment, "")
            ' From the second row on, the row index advances through Increment(i) instead of
            ' separate increment statements.
            FillErgebnis(table, Increment(i), GetFormattedParagraph("T<sub>A, m2</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittleresDrehmoment2?.ToDriveControl(), Maß.Drehmoment, "")
            FillErgebnis(table, Increment(i), GetFormattedParagraph("T<sub>2, m3</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittleresAbtriebsdrehmoment3?.ToDriveControl(), Maß.Drehmoment, "")
            FillErgebnis(table, Increment(i), GetFormattedParagraph("T<sub>2, m33</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittleresAbtriebsdrehmoment33?.ToDriveControl(), Maß.Drehmoment, "")
            FillErgebnis(table, Increment(i), GetFormattedParagraph("T<sub>2, m7</sub>"), _kalkulationsKern.Ergebnisse.Werte.MittleresAbtriebsdrehmoment7?.ToDriveControl(), Maß.Drehmoment, "")
            ' The load change count per cycle is dimensionless, while the natural frequency f0
            ' uses the Eigenfrequenz measure.
            FillErgebnis(table, Increment(i), GetFormattedParagraph("LWZ"), _kalkulationsKern.Ergebnisse.Werte.LastwechselProZyklus?.ToDriveControl(), Maß.Dimensionslos, "")
            FillErgebnis(table, Increment(i), GetFormattedParagraph("f0"), _kalkulationsKern.Ergebnisse.Werte.Eigenfrequenz?.ToDriveControl(), Maß.Eigenfrequenz, "")

            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)

            '-----------------------------------------------
            'Dynamische Wellensicherheit
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("Regelstrecke_Experte_DynamischeWellensicherheit")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            i = 1
            ' The dynamic shaft safeties are dimensionless ratios with an empty unit text, three
            ' fixed rows.
            FillErgebnis(table, i, GetFormattedParagraph("S<sub>d1</sub>"), _kalkulationsKern.Ergebnisse.Werte.DynamischeWellenauslastungAd1?.ToDriveControl(), Maß.Dimensionslos, "")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("S<sub>d2</sub>"), _kalkulationsKern.Ergebnisse.Werte.DynamischeWellenauslastungAd2?.ToDriveControl(), Maß.Dimensionslos, "")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("S<sub>d3</sub>"), _kalkulationsKern.Ergebnisse.Werte.DynamischeWellenauslastungAd3?.ToDriveControl(), Maß.Dimensionslos, "")

            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)

            '-----------------------------------------------
            'Statische Wellensicherheit
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("Regelstrecke_Experte_StatischeWellensicherheit")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            i = 1
            ' The static shaft safeties use the same three-row layout as the dynamic ones above.
            FillErgebnis(table, i, GetFormattedParagraph("S<sub>f1</sub>"), _kalkulationsKern.Ergebnisse.Werte.StatischeWellenauslastungAf1?.ToDriveControl(), Maß.Dimensionslos, "")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("S<sub>f2</sub>"), _kalkulationsKern.Ergebnisse.Werte.StatischeWellenauslastungAf2?.ToDriveControl(), Maß.Dimensionslos, "")
            i += 1
            FillErgebnis(table, i, GetFormattedParagraph("S<sub>f3</sub>"), _kalkulationsKern.Ergebnisse.Werte.StatischeWellenauslastungAf3?.ToDriveControl(), Maß.Dimensionslos, "")

            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)

            '-----------------------------------------------
            'Übertragungselemente 
            'Sicherheit Spannsystem
            'Sicherheit innere Komponenten
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text =
                    $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("Regelstrecke_Experte_Uebertragungselemente")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()

            i = 1
            ' The clamping system safety and the inner components safety share one block under the
            ' transmission elements heading.
            FillErgebnis(table, i, GetFormattedParagraph("S<sub>SP</sub>"), _kalkulationsKern.Ergebnisse.Werte.SicherheitSpannsystem?.ToDriveControl(), Maß.Dimensionslos, "")
            FillErgebnis(table, Increment(i), GetFormattedParagraph("S<sub>IK</sub>"), _kalkulationsKern.Ergebnisse.Werte.SicherheitInnereKomponenten?.ToDriveControl(), Maß.Dimensionslos, "")

            DefiniereInnenabstandUndGridLines(table)
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
            Body.Children.Add(dataArea)


            '-----------------------------------------------
            'Thermik 
            dataArea = New RenderArea
            title = New RenderText
            With title
                .Text = $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("Regelstrecke_Experte_Thermik")}"
                _ergebnisNummernfolge += 1
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            dataArea.Children.Add(GetStandardUeberschrift(title))

            table = GetNewErgebnisTable()
            ' The With block lets the cell overrides below address this table through .Cells.
            With table
                i = 1
                ' The expected gearbox temperature uses the Temperatur measure, so its display
                ' follows the temperature unit handling behind FillErgebnis.
                FillErgebnis(table, i, GetFormattedParagraph("ϑ<sub>G</sub>"), _kalkulationsKern.Ergebnisse.Werte.ErwarteteGetriebetemperatur?.ToDriveControl(), Maß.Temperatur, "")
                i += 1
                ' The row is first written with Maß.Dimensionslos and unit text "h". The following
                ' statement then replaces cell (i, 2) with the value converted to hours.
                FillErgebnis(table, i, GetFormattedParagraph("L<sub>h, oil min</sub>"), _kalkulationsKern.Ergebnisse.Werte.Schmierstoffgebrauchsdauer1?.ToDriveControl(), Maß.Dimensionslos, "h")
                ' Only when the lubricant life exists is cell (i, 2) of the row just filled
                ' overwritten. The stored value is turned into a technical time value, converted
                ' to hours by Einheitensystem and formatted by ZahlenformatManager. When the value
                ' is Nothing, the row keeps whatever FillErgebnis wrote.
                If _kalkulationsKern.Ergebnisse.Werte.Schmierstoffgebrauchsdauer1 IsNot Nothing Then _
                    .Cells(i, 2).Text =
                        ZahlenformatManager.Instance _
                            .GetZahlFormatiert(
                                Einheitensystem.Instance _
                                    .Umrechnen(_kalkulationsKern.Ergebnisse.Werte.Schmierstoffgebrauchsdauer1.Wert.
                                        ToTechnischerWert(Maß.Zeit), Einheitensystem.Instance.Stunden, Maß.Zeit) _
                                    .Wert)
                ' The index must advance before the next FillErgebnis call; otherwise the maximum
                ' lubricant life would overwrite the row of the minimum.
                i += 1
                FillErgebnis(table, i, GetFormattedParagraph("L<sub>h, oil max</sub>"), _kalkulationsKern.Ergebnisse.Werte.Schmierstoffgebrauchsdauer2?.ToDriveControl(), Maß.Dimensionslos, "h")
                ' Same hour conversion as for the minimum lubricant life, applied to the row just
                ' filled.
                If _kalkulationsKern.Ergebnisse.Werte.Schmierstoffgebrauchsdauer2 IsNot Nothing Then _
                    .Cells(i, 2).Text =
                        ZahlenformatManager.Instance _
                            .GetZahlFormatiert(
                                Einheitensystem.Instance _
                                    .Umrechnen(_kalkulationsKern.Ergebnisse.Werte.Schmierstoffgebrauchsdauer2.Wert.
                                        ToTechnischerWert(Maß.Zeit), Einheitensystem.Instance.Stunden, Maß.Zeit) _
                                    .Wert)

                ' Grid lines are applied after the override, so the rewritten cell gets the same
                ' styling as the rest of the table.
                DefiniereInnenabstandUndGridLines(table)
            End With
            dataArea.Children.Add(table)
            dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table

            ' When neither a motor is printed nor the pinion is used, this thermal block is the
            ' last one added here, and a page break is set after it. In the other cases the area
            ' is added without a break.
            If _printMotor OrElse _regelstrecke.AppLast.FensaniaRitzelVerwenden Then
                Body.Children.Add(dataArea)
            Else
                dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table
                ' BreakAfter = Page ends the page after this area, so whatever Body receives next
                ' starts on a new page.
                dataArea.BreakAfter = BreakEnum.Page
                Body.Children.Add(dataArea)
            End If

            '-----------------------------------------------
            'Zusatzinformationen Ritzel Verwenden
            If _regelstrecke.AppLast.FensaniaRitzelVerwenden Then
                ' The pinion block exists only when FensaniaRitzelVerwenden is set, and it takes
                ' the next section number after the thermal block.
                dataArea = New RenderArea
                title = New RenderText
                With title
                    .Text =
                        $"{_nummernFolge}.{_ergebnisNummernfolge} {Main.gApp.Language.Text("Regelstrecke_Ritzel")}"
                    _ergebnisNummernfolge += 1
                    .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    .Style.TextColor = NORROVIOColors.FensaniaHellGruen
                End With
                dataArea.Children.Add(GetStandardUeberschrift(title))

                table = GetNewErgebnisTable()

                i = 1
                ' The pinion safeties Sr and Ss are dimensionless rows with an empty unit text.
                FillErgebnis(table, i, GetFormattedParagraph("S<sub>r</sub>"), _kalkulationsKern.Ergebnisse.Werte.RitzelSicherheitSr?.ToDriveControl(), Maß.Dimensionslos, "")
                i += 1
                FillErgebnis(table, i, GetFormattedParagraph("S<sub>s</sub>"), _kalkulationsKern.Ergebnisse.Werte.RitzelSicherheitSs?.ToDriveControl(), Maß.Dimensionslos, "")

                DefiniereInnenabstandUndGridLines(table)
                dataArea.Children.Add(table)
                dataArea.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge    'avoid splitting of table

                ' The page break moves here when the pinion block is printed. With _printMotor
                ' set, neither this block nor the thermal block gets a break.
                If Not _printMotor Then dataArea.BreakAfter = BreakEnum.Page
                Body.Children.Add(dataArea)
            End If
        End Sub

#End Region

    End Class
End Namespace
