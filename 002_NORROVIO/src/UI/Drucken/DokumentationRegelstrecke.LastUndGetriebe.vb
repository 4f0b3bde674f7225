' Builds two sections of a printed control-path document with the C1 preview library: PrintLast
' for the load data and PrintGetriebe for the gearbox data. Each method appends its render objects
' straight to Body, so the order in which callers invoke them is the order of the sections on
' paper. Both read _druckType to choose between a standalone title and a numbered chapter title,
' and both increment the shared counter _nummernFolge at the end so the next section gets the next
' number. Headings, tables and images are built with helpers of the same class such as
' GetNewTable, GetStandardUeberschrift and DefiniereInnenabstandUndGridLines.
Imports C1.C1Preview
Imports NORROVIO.Calc.Core
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Color
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI

Namespace UI.Drucken
Partial Public Class DokumentationRegelstrecke
    Inherits C1PrintDocument

#Region "Print methods"

  ''' <summary>
  ''' Appends the load section: heading, image of the active axis, a table for the motion profile,
  ''' then one kept-together block per print control element, and finally bumps the section counter.
  ''' </summary>
  Private Sub PrintLast()
    ' Last
    Dim title = $"{Main.gApp.Language.Text("NORROVIO_Druck_Eingabedaten")} - {_norrovioApps.CurrentAppDefaults.Applikation.GetBezeichnung}"
    Dim txt As RenderText = New RenderText
    With txt
      ' A load-only printout gets the bare title; inside a larger printout the current counter is
      ' put in front, so with _nummernFolge = 3 the heading reads "3. " followed by the title.
      If _druckType = DruckType.DokumentationLast Then
        .Text = title
      Else
        .Text = _nummernFolge & ". " & title
      End If
      .Style.Font = New Font("Arial", 12.0F, FontStyle.Bold)
    End With
    ' The heading goes into Body first so it stays above the axis image and the tables that
    ' follow.
    Body.Children.Add(GetStandardUeberschrift(txt))

    'Aktive Achse
    Body.Children.Add(GetLastAktivImage(False))

    'Bewegungsprofil und Antrieb Objekt aus den Applikationsdaten des Projekts

    txt = New RenderText
    txt.Text = Main.gApp.Language.Text("Regelstrecke_Dynamik")
    txt.Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
    Body.Children.Add(txt)

    ' Cells are filled from row 1 onward, here and in every table below; row 0 is not written by
    ' this code.
    Dim table As RenderTable = GetNewTable(NORROVIOColors.FensaniaGruen)
    With table
      .Cells(1, 0).Text = Main.gApp.Language.Text("Regelstrecke_Bewegungsprofil")
      .Cells(1, 1).Text = GetBewegungsprofilText()
      ' The profile image is given a fixed width and height of 5 so it fits in the third column
      ' beside the profile text.
      Dim riBP As RenderImage = New RenderImage(GetBewegungsprofilImage()) With {
          .Width = 5,
          .Height = 5
      }
      .Cells(1, 2).RenderObject = riBP
    End With

    DefiniereInnenabstandUndGridLines(table)
    Body.Children.Add(table)

    ' zeile and container are declared outside the loop so that, after the loop, container still
    ' refers to the last block added to Body.
    Dim zeile As Integer = 1
    Dim container As RenderArea = Nothing
    ' Each control element gets its own container and table; if the collection is empty no
    ' container is created and container stays Nothing.
    For Each drukSteuerelement As IDruckSteuerelement In _drucksteuerElemente
      container = New RenderArea
      table = GetNewTable(NORROVIOColors.FensaniaGruen)
      ' The row counter restarts at 1 for every element because each element has a fresh table.
      zeile = 1
      With table

        ' Cave: Reihenfolge wichtig. Erst auf Container Besitz nehmen, dann OP setzen ...
        txt = New RenderText
        txt.Text = Main.gApp.Language.Text(drukSteuerelement.BezeichnungSprachcode, False)
        txt.Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        container.Children.Add(txt)

        ' Detailrows
        For Each druckElement As DruckElement In drukSteuerelement.DruckObjekte
          .Cells(zeile, 0).Text = Main.gApp.Language.Text(druckElement.BezeichnungsSprachcode)
          .Cells(zeile, 1).RenderObject = GetFormattedParagraph(druckElement.Zeichen)
          ' Value and unit are joined with a space, so Wert 12.5 and Einheit "Nm" print as "12.5
          ' Nm".
          .Cells(zeile, 2).Text = $"{druckElement.Wert} {druckElement.Einheit}"

          ' After the loop zeile is one past the last filled row; three print objects leave it at
          ' 4.
          zeile += 1
        Next
        DefiniereInnenabstandUndGridLines(table)
      End With

      ' The row group set below starts at row 0 and spans zeile rows, so with zeile = 4 rows 0 to
      ' 3 are kept on one page together.
      With table
        .Style.Spacing.Top = 0.5
        .Style.Spacing.Bottom = 3
        ' alles mit dem Header zusammenhalten
        .RowGroups(0, zeile).SplitBehavior = SplitBehaviorEnum.Never
      End With

      ' The table is added after the title text so the title stays on top inside the container.
      container.Children.Add(table)
      ' Nicht überlaufende Elemente verhindern
      container.SplitVertBehavior = SplitBehaviorEnum.SplitIfLarge
      ' The whole container goes into Body; SplitIfLarge lets it break only when it cannot fit on
      ' one page.
      Body.Children.Add(container)
    Next

    ' WEitere Seitenumbrüche (Multicopy)
    If container IsNot Nothing Then
      ' Only the last block gets a page break after it, so the next section starts on a new page;
      ' with no blocks nothing is set.
      container.BreakAfter = BreakEnum.Page
    End If

    ' Incremented even in a load-only printout, where the number is not shown.
    _nummernFolge += 1
  End Sub

  ''' <summary>
  ''' Appends the gearbox section: heading, active-axis image, the selection table, the data table,
  ''' an optional special output shaft, a note text and, for a gearbox-only printout, a
  ''' characteristic diagram on its own page.
  ''' </summary>
  Private Sub PrintGetriebe()
    ' Getriebe
    Dim txt As RenderText = New RenderText
    With txt
      ' A gearbox-only printout uses its own title key without a number; otherwise the counter is
      ' put in front of the general gearbox label.
      If _druckType = DruckType.DokumentationGetriebe Then
        .Text = Main.gApp.Language.Text("NORROVIO_Druck_DokuGetriebeTitel", False)
      Else
        .Text = _nummernFolge & ". " & Main.gApp.Language.Text("Regelstrecke_Getriebe", False)
      End If
      .Style.Font = New Font("Arial", 12.0F, FontStyle.Bold)
    End With

    Body.Children.Add(GetStandardUeberschrift(txt))

    'Aktive Achse
    Body.Children.Add(GetGetriebeAktivImage(False))

    txt = New RenderText
    txt.Text = Main.gApp.Language.Text("norrovio_GetriebeAuswahlLabel", False)
    With txt
      .Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
      .Style.Padding.Top = 3
    End With

    Body.Children.Add(txt)

    ' Labels in column 0, rows 1 to 11, are always written; columns 1 and 2 stay empty when no
    ' gearbox is selected.
    Dim table As RenderTable = GetProductKeyTable()
    With table
      .Cells(1, 0).Text = Main.gApp.Language.Text("Regelstrecke_Baureihe", False)
      .Cells(2, 0).Text = Main.gApp.Language.Text("Regelstrecke_GetriebeBaugröße", False)
      .Cells(3, 0).Text = Main.gApp.Language.Text("Regelstrecke_GetriebeÜbersetzung", False)
      .Cells(4, 0).Text = Main.gApp.Language.Text("Maß_Verdrehspiel", False)
      .Cells(5, 0).Text = Main.gApp.Language.Text("Regelstrecke_Schmierung", False)
      .Cells(6, 0).Text = Main.gApp.Language.Text("Regelstrecke_Oberfläche", False)
      .Cells(7, 0).Text = Main.gApp.Language.Text("Regelstrecke_AusführungAbtriebswelle", False)
      .Cells(8, 0).Text = Main.gApp.Language.Text("Regelstrecke_AusführungAbtriebsflansch", False)
      .Cells(9, 0).Text = Main.gApp.Language.Text("Regelstrecke_Antriebssystem", False)
      .Cells(10, 0).Text = Main.gApp.Language.Text("Regelstrecke_DurchmesserSpannsystem", False)
      .Cells(11, 0).Text = Main.gApp.Language.Text("Regelstrecke_AusführungAntrieb", False)

      If _regelstrecke.Getriebe IsNot Nothing Then
        .Cells(1, 1).Text = _regelstrecke.Getriebe.Getriebe.Serie.ToString()
        .Cells(1, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        ' The "000" format pads the size to three digits, so 7 prints as "007".
        .Cells(2, 1).Text = _regelstrecke.Getriebe.Getriebe.Baugroesse.ToString("000")
        .Cells(2, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        ' "000.###" pads the integer part and keeps up to three decimals: 3.5 prints as "003.5"
        ' and 12.3456 as "012.346". The decimal separator follows the current culture.
        .Cells(3, 1).Text = _regelstrecke.Getriebe.Getriebe.Uebersetzung.ToString("000.###")
        .Cells(3, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)

        ' Each option value is held in a local so that the same value is shown in column 1 and
        ' used for the description lookup in column 2.
        Dim ov = _regelstrecke.Getriebe.Getriebe.OP_Ver
        .Cells(4, 1).Text = ov
        .Cells(4, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        Dim os = _regelstrecke.Getriebe.Getriebe.OP_S
        .Cells(5, 1).Text = os
        .Cells(5, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        Dim oo = _regelstrecke.Getriebe.Getriebe.OP_Obf
        .Cells(6, 1).Text = oo
        .Cells(6, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        Dim oaw = _regelstrecke.Getriebe.Getriebe.OP_AbW.ToStringFast()
        .Cells(7, 1).Text = oaw
        .Cells(7, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        Dim oaf = _regelstrecke.Getriebe.Getriebe.OP_AbF
        .Cells(8, 1).Text = oaf
        .Cells(8, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        Dim oan = _regelstrecke.Getriebe.Getriebe.OP_AntrSys
        .Cells(9, 1).Text = oan
        .Cells(9, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        Dim osp = _regelstrecke.Getriebe.Getriebe.OP_Spa
        .Cells(10, 1).Text = osp
        .Cells(10, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
        Dim oa = _regelstrecke.Getriebe.Getriebe.OP_An
        .Cells(11, 1).Text = oa
        .Cells(11, 1).Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)

        ' Column 2 shows a translated description: a language code is fetched for each option
        ' group key and value, then translated. The group keys do not all match the property names
        ' (OP_Obf uses "OPOb"), so keep them exactly as written.
        .Cells(4, 2).Text = Main.gApp.Language.Text(GetriebeOptionenFilterManager.GetSprachCode("OPVer", ov))
        .Cells(5, 2).Text = Main.gApp.Language.Text(GetriebeOptionenFilterManager.GetSprachCode("OPS", os))
        .Cells(6, 2).Text = Main.gApp.Language.Text(GetriebeOptionenFilterManager.GetSprachCode("OPOb", oo))
        .Cells(7, 2).Text = Main.gApp.Language.Text(GetriebeOptionenFilterManager.GetSprachCode("OPAbW", oaw))
        .Cells(8, 2).Text = Main.gApp.Language.Text(GetriebeOptionenFilterManager.GetSprachCode("OPAbf", oaf))
        .Cells(9, 2).Text = Main.gApp.Language.Text(GetriebeOptionenFilterManager.GetSprachCode("OPAntrSys", oan))
        .Cells(10, 2).Text = Main.gApp.Language.Text(GetriebeOptionenFilterManager.GetSprachCode("OPSpann", osp))
        .Cells(11, 2).Text = Main.gApp.Language.Text(GetriebeOptionenFilterManager.GetSprachCode("OPAn", oa))

      End If

    End With
    DefiniereInnenabstandUndGridLines(table)
    Body.Children.Add(table)

    ' Getriebe Daten

    txt = New RenderText
    txt.Text = Main.gApp.Language.Text("NORROVIO_Druck_GetriebeDaten", False)
    With txt
      .Style.Font = New Font("Arial", 10.0F, FontStyle.Bold)
      .Style.Padding.Top = 3
    End With

    Body.Children.Add(txt)


    ' Data table: labels in column 0, formula symbols in column 1, values with units in column 2.
    ' Symbols are always drawn; values only when a gearbox exists.
    table = GetNewTable(NORROVIOColors.FensaniaGruen)
    With table
      .Cells(1, 0).Text = Main.gApp.Language.Text("NORROVIO_Getriebe_T2Z", False)
      .Cells(2, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_MaxAbtriebsDrehMoment", False)
      .Cells(3, 0).Text = Main.gApp.Language.Text("NORROVIO_Getriebe_T2D", False)
      .Cells(4, 0).Text = Main.gApp.Language.Text("norrovio_lblNotAusNenndrehmoment", False)
      .Cells(5, 0).Text = Main.gApp.Language.Text("NORROVIO_Getriebe_n1D", False)
      .Cells(6, 0).Text = Main.gApp.Language.Text("NORROVIO_MaxMechanischeAntriebsdrehzahl", False)
      .Cells(7, 0).Text = Main.gApp.Language.Text("Pkey_OPVer_S", False)
      .Cells(8, 0).Text = Main.gApp.Language.Text("norrovio_lblVerdrehsteifigkeit", False)
      .Cells(9, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Massentraegheit", False)
      .Cells(10, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Gewicht", False)
      .Cells(11, 0).Text = Main.gApp.Language.Text("norrovio_lblAnzStufen", False)
      .Cells(12, 0).Text = Main.gApp.Language.Text("norrovio_Schutzart", False)
      .Cells(13, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_LeerlaufMoment", False)
      .Cells(14, 0).Text = Main.gApp.Language.Text("Maß_Wirkungsgrad", False)
      .Cells(15, 0).Text = Main.gApp.Language.Text("norrovio_lblFrmaxAb", False)
      .Cells(16, 0).Text = Main.gApp.Language.Text("norrovio_lblFamaxAb", False)

      ' Symbols with indices are paragraphs whose index part is set as subscript, so "T" plus "2Z"
      ' renders as T with a lowered 2Z. A fresh paragraph is created for each cell instead of
      ' reusing one.
      Dim rp As RenderParagraph = New RenderParagraph()
      With rp.Content
        .AddText("T")
        .AddText("2Z", TextPositionEnum.Subscript)
      End With
      .Cells(1, 1).RenderObject = rp

      rp = New RenderParagraph()
      With rp.Content
        .AddText("T")
        .AddText("2max", TextPositionEnum.Subscript)
      End With
      .Cells(2, 1).RenderObject = rp

      rp = New RenderParagraph()
      With rp.Content
        .AddText("T")
        .AddText("2D", TextPositionEnum.Subscript)
      End With
      .Cells(3, 1).RenderObject = rp

      rp = New RenderParagraph()
      With rp.Content
        .AddText("T")
        .AddText("2stop", TextPositionEnum.Subscript)
      End With
      .Cells(4, 1).RenderObject = rp

      rp = New RenderParagraph()
      With rp.Content
        .AddText("n")
        .AddText("1D", TextPositionEnum.Subscript)
      End With
      .Cells(5, 1).RenderObject = rp

      rp = New RenderParagraph()
      With rp.Content
        .AddText("n")
        .AddText("1max", TextPositionEnum.Subscript)
      End With
      .Cells(6, 1).RenderObject = rp
      rp = New RenderParagraph()
      rp.Content.AddText("φ")
      .Cells(7, 1).RenderObject = rp

      rp = New RenderParagraph()
      With rp.Content
        .AddText("C")
        .AddText("2t", TextPositionEnum.Subscript)
      End With
      .Cells(8, 1).RenderObject = rp

      rp = New RenderParagraph()
      With rp.Content
        .AddText("J")
        .AddText("1", TextPositionEnum.Subscript)
      End With
      .Cells(9, 1).RenderObject = rp

      ' Symbols without an index are plain cell text.
      .Cells(10, 1).Text = "m"
      .Cells(11, 1).Text = "p"
      .Cells(12, 1).Text = "IP"

      rp = New RenderParagraph()
      With rp.Content
        .AddText("T")
        .AddText("0", TextPositionEnum.Subscript)
      End With
      .Cells(13, 1).RenderObject = rp
      .Cells(14, 1).Text = "η"

      rp = New RenderParagraph()
      With rp.Content
        .AddText("F")
        .AddText("r max", TextPositionEnum.Subscript)
      End With
      .Cells(15, 1).RenderObject = rp

      rp = New RenderParagraph()
      With rp.Content
        .AddText("F")
        .AddText("a max", TextPositionEnum.Subscript)
      End With
      .Cells(16, 1).RenderObject = rp


      ' Values come from two places. T2Z, T2D, T2Max, n1D and n1Max come from the calculation
      ' core's gearbox torque result; the others come from the selected gearbox record. Some
      ' conversions take the unit from the gearbox table column's unit ID, n1Max uses a fixed
      ' revolutions-per-minute unit, and the rest pass only the quantity.
      If _regelstrecke.Getriebe IsNot Nothing Then
        ' ... und mit Einheitenpräfix versehen, eröffnen wir uns die Wahl der Einheiten.
        ' Erst denken, dann rechnen ....

        Dim j1IDEinheit As Short = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetGetriebeTabellenSpalte("J1").EinheitenID
        Dim j1 = _regelstrecke.Getriebe.Getriebe.J1.ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Trägheit, j1IDEinheit), Einheiten.Maß.Trägheit).ToAnzeigeWert

        Dim T01 = _regelstrecke.Getriebe.Getriebe.T1_leer.ToTechnischerWert(Einheiten.Maß.Drehmoment).ToAnzeigeWert
        Dim t2z = _kalkulationsKern.DrehmomentRechner.DrehmomentGetriebe.T2Z.ToTechnischerWert(Einheiten.Maß.Drehmoment).ToAnzeigeWert
        Dim t2d = _kalkulationsKern.DrehmomentRechner.DrehmomentGetriebe.T2D.ToTechnischerWert(Einheiten.Maß.Drehmoment).ToAnzeigeWert
        Dim t2max = _kalkulationsKern.DrehmomentRechner.DrehmomentGetriebe.T2Max.ToTechnischerWert(Einheiten.Maß.Drehmoment).ToAnzeigeWert
        Dim n1max = _kalkulationsKern.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.n1Max.ToTechnischerWert(Einheiten.Einheitensystem.Instance.DrehzahlUproMin, Einheiten.Maß.Drehzahl).ToAnzeigeWert

        Dim verdrehspielIDEinheit As Short = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetGetriebeTabellenSpalte("Verdrehspiel").EinheitenID
        Dim verdrehSp = _regelstrecke.Getriebe.Getriebe.Verdrehspiel.ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Winkel, verdrehspielIDEinheit), Einheiten.Maß.Winkel).ToAnzeigeWert

        Dim masseIDEinheit As Short = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetGetriebeTabellenSpalte("Masse").EinheitenID
        ' The mass is calculated from gearbox and motor together, not read straight from the
        ' gearbox record.
        Dim masse = KalkulationsKern.BerechneMasse(_regelstrecke.Getriebe.Getriebe, _regelstrecke.Motor).ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Masse, masseIDEinheit), Einheiten.Maß.Masse).ToAnzeigeWert

        Dim ctIDEinheit As Short = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetGetriebeTabellenSpalte("cT2").EinheitenID
        Dim ct2 = _regelstrecke.Getriebe.Getriebe.cT2.ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Drehsteifigkeit, ctIDEinheit), Einheiten.Maß.Drehsteifigkeit).ToAnzeigeWert

        Dim n1DIDEinheit As Short = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetGetriebeTabellenSpalte("n1D").EinheitenID
        Dim n1d = _kalkulationsKern.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.n1D.ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Drehzahl, n1DIDEinheit), Einheiten.Maß.Drehzahl).ToAnzeigeWert

        Dim T2stop = _regelstrecke.Getriebe.Getriebe.T2Not.ToTechnischerWert(Einheiten.Maß.Drehmoment).ToAnzeigeWert

        Dim wirkungsgradFaktorIDEinheit As Short = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetGetriebeTabellenSpalte("Wirkungsgrad").EinheitenID
        Dim wirkungsgrad = _regelstrecke.Getriebe.Getriebe.Wirkungsgrad.ToTechnischerWert(NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Wirkungsgrad, wirkungsgradFaktorIDEinheit), Einheiten.Maß.Wirkungsgrad).ToAnzeigeWert

        Dim frmax = _regelstrecke.Getriebe.Getriebe.Frmax_Ab.ToTechnischerWert(Einheiten.Maß.Kraft).ToAnzeigeWert
        Dim famax = _regelstrecke.Getriebe.Getriebe.Famax_Ab.ToTechnischerWert(Einheiten.Maß.Kraft).ToAnzeigeWert

        ' Column 2 rows must follow the label order above: row 2 gets T2max and row 3 gets T2D.
        .Cells(1, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(t2z)
        .Cells(2, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(t2max)
        .Cells(3, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(t2d)
        .Cells(4, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(T2stop)
        .Cells(5, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(n1d)
        .Cells(6, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(n1max)
        ' The backlash is printed as an upper bound, so a value of 3 arcmin appears as "< 3
        ' arcmin".
        .Cells(7, 2).Text = String.Format("< {0}", ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(verdrehSp))
        .Cells(8, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(ct2)
        .Cells(9, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(j1)
        .Cells(10, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(masse)
        ' Number of stages and protection class are printed without a unit.
        .Cells(11, 2).Text = _regelstrecke.Getriebe.Getriebe.AnzStufen.ToString()
        .Cells(12, 2).Text = _regelstrecke.Getriebe.Getriebe.Schutzart.ToString()
        .Cells(13, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(T01)
        .Cells(14, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(wirkungsgrad)
        .Cells(15, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(frmax)
        .Cells(16, 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(famax)
      End If


    End With
    DefiniereInnenabstandUndGridLines(table)
    Body.Children.Add(table)

    'Sonderabtriebswelle
    If Not _regelstrecke.Getriebe Is Nothing Then
      ' With no special output shaft, ?. yields Nothing, which If treats as False, so
      ' PrintSonderwelleOp8 runs only when the shaft exists and its flag is True.
      If _regelstrecke.SonderAbtriebswelle?.Is2Print Then
        PrintSonderwelleOp8()
      End If
    End If

    txt = New RenderText
    With txt
      .Text = Main.gApp.Language.Text("Doku20CHinweis", False)
      .Style.Font = New Font("Arial", 10.0F, FontStyle.Regular)
      .Style.Padding.Top = 2
      ' The page break after the note is set for a full control-path printout or when pinion or
      ' wheel sections follow, so those start on a new page.
      If _druckType = DruckType.DokumentationRegelStrecke OrElse _printRitzel OrElse _printRad Then
        .BreakAfter = BreakEnum.Page
      End If
    End With
    Body.Children.Add(txt)

    ' Only a gearbox-only printout adds the characteristic diagram, which BreakBefore forces onto
    ' a new page.
    If _druckType = DruckType.DokumentationGetriebe Then
      Dim rt As RenderText = New RenderText(Main.gApp.Language.Text("Regelstrecke_GetriebeKennfeld"))
      rt.Style.Spacing.Top = 2
      rt.BreakBefore = BreakEnum.Page
      Body.Children.Add(rt)

      Dim ri As RenderImage = New RenderImage() With {
          .Image = GetMessuhrGrafik(MessuhrGrafikAufrufsort.Getriebe, False)
      }
      ri.Style.Padding.Top = 1
      Body.Children.Add(ri)
    End If

    ' The counter moves on even when this section was printed without a number.
    _nummernFolge += 1
  End Sub

#End Region

End Class
End Namespace
