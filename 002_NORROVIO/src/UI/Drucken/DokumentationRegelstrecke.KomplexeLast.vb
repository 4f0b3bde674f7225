' Adds two sections to the print document: the motion data of the complex load (two chart images
' and an optional value table), and the transmission elements (an image and a value table for each
' of two connection elements). Both methods append render objects to Me.Body in the order they are
' called, and both advance the shared _nummernFolge counter that numbers section headings.
' PrintKomplexeLast also reads _druckType and _printDatentabelleZyklus to decide on heading
' numbers, the table and page orientation.
Imports C1.C1Preview
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Helpers
Imports NORROVIO.Lib.Color
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Last
Imports Nova.Tools
Imports XYChartNet
Imports Bewegung = NORROVIO.Load.Zeitverlauf.Bewegung
Imports VerbindungsElement = NORROVIO.DriveControl.Regelstrecke.VerbindungsElement

Namespace UI.Drucken
  Partial Public Class DokumentationRegelstrecke
    Inherits C1PrintDocument

    ''' <summary>
    ''' Builds the motion-data section from the tables that KomplexeLastTabellenManager derives from
    ''' _komplexeLast and _norrovioApps.
    ''' </summary>
    Private Sub PrintKomplexeLast()
      Dim helper = New KomplexeLastTabellenManager(_komplexeLast, _norrovioApps)

      ' With no time segments nothing is printed and the counter is not advanced, so the next
      ' section keeps the number this one would have taken.
      If helper.ZeitsegmenteDataTable.Rows.Count = 0 Then Return

      Dim text As New RenderText
      With text
        ' A print of the load documentation alone gets an unnumbered heading; otherwise the
        ' current counter is prefixed, e.g. "4. ".
        If _druckType = DruckType.DokumentationLast Then
          .Text = Main.gApp.Language.Text("NORROVIO_Druck_Bewegungsdaten")
        Else
          .Text = $"{_nummernFolge}. " & Main.gApp.Language.Text("NORROVIO_Druck_Bewegungsdaten")
        End If

        .Style.Font = New Font("Arial", 12, FontStyle.Bold)
        ' The heading opens a new page whose layout is a clone of the document layout with
        ' Landscape set to True, so the charts and table print landscape.
        .LayoutChangeBefore = New LayoutChangeNewPage
        CType(.LayoutChangeBefore, LayoutChangeNewPage).PageLayout = Me.PageLayout.Clone
        CType(.LayoutChangeBefore, LayoutChangeNewPage).PageLayout.PageSettings.Landscape = True
      End With
      Me.Body.Children.Add(GetStandardUeberschrift(text))

      Dim chartcontrol As New XYChartNETCtl()
      SetDefaultXyChartSettings(chartcontrol)

      ' The dynamics chart is captured into a fixed 1000 x 400 bitmap taken from the control's
      ' client origin.
      Dim r = New Rectangle(chartcontrol.ClientRectangle.X, chartcontrol.ClientRectangle.Y, 1000, 400)
      Dim _bitmap = New Bitmap(CInt(r.Width), CInt(r.Height))

      ' The draw, rescale and capture sequence runs twice into the same bitmap, so the printed
      ' image comes from the second pass.
      XYChartKomplexeLastHelper.DrawSegmentXyChart(_komplexeLast, _norrovioApps, GraphTyp.Dynamik, chartcontrol, True)
      XYChartKomplexeLastHelper.ReScaleXYChart(_komplexeLast, _norrovioApps, GraphTyp.Dynamik, chartcontrol)
      chartcontrol.DrawToBitmap(_bitmap, r)

      XYChartKomplexeLastHelper.DrawSegmentXyChart(_komplexeLast, _norrovioApps, GraphTyp.Dynamik, chartcontrol, True)
      XYChartKomplexeLastHelper.ReScaleXYChart(_komplexeLast, _norrovioApps, GraphTyp.Dynamik, chartcontrol)
      chartcontrol.DrawToBitmap(_bitmap, r)

      Me.PrintKomplexeLastImage(_bitmap, 1, True, 3)

      ' A new control is created for the additional-data chart. Its bitmap is sized to that
      ' control's client rectangle, not the fixed size used for the first chart.
      chartcontrol.Dispose()
      chartcontrol = New XYChartNETCtl()
      SetDefaultXyChartSettings(chartcontrol)

      r = New Rectangle(chartcontrol.ClientRectangle.X, chartcontrol.ClientRectangle.Y, chartcontrol.ClientRectangle.Width, chartcontrol.ClientRectangle.Height)
      _bitmap = New Bitmap(CInt(r.Width), CInt(r.Height))

      XYChartKomplexeLastHelper.DrawSegmentXyChart(_komplexeLast, _norrovioApps, GraphTyp.Zusatzdaten, chartcontrol, True)
      XYChartKomplexeLastHelper.ReScaleXYChart(_komplexeLast, _norrovioApps, GraphTyp.Zusatzdaten, chartcontrol)
      chartcontrol.DrawToBitmap(_bitmap, r)

      XYChartKomplexeLastHelper.DrawSegmentXyChart(_komplexeLast, _norrovioApps, GraphTyp.Zusatzdaten, chartcontrol, True)
      XYChartKomplexeLastHelper.ReScaleXYChart(_komplexeLast, _norrovioApps, GraphTyp.Zusatzdaten, chartcontrol)
      chartcontrol.DrawToBitmap(_bitmap, r)
      ' The control is disposed once its image has been captured, before the bitmap is printed.
      chartcontrol.Dispose()
      Me.PrintKomplexeLastImage(_bitmap, 2, False, 8)

      ' The value table, with its own landscape heading, prints only when _printDatentabelleZyklus
      ' is set.
      If Me._printDatentabelleZyklus = True Then

        text = New RenderText
        With text
          If _druckType = DruckType.DokumentationLast Then
            .Text = Main.gApp.Language.Text("NORROVIO_Druck_BewegungsWerte")
          Else
            ' The subsection uses the current counter with ".3", e.g. "4.3", because the counter
            ' is only advanced at the end.
            .Text = $"{_nummernFolge}.3 " & Main.gApp.Language.Text("NORROVIO_Druck_BewegungsWerte")
          End If

          .Style.Font = New Font("Arial", 10, FontStyle.Bold)
          .LayoutChangeBefore = New LayoutChangeNewPage
          CType(.LayoutChangeBefore, LayoutChangeNewPage).PageLayout = Me.PageLayout.Clone
          CType(.LayoutChangeBefore, LayoutChangeNewPage).PageLayout.PageSettings.Landscape = True
        End With
        Me.Body.Children.Add(GetStandardUeberschrift(text))

        Dim table As New RenderTable
        With table
          .Style.Padding.Top = 1
          .Style.GridLines.All = New C1.C1Preview.LineDef(0.1, Color.Black, Drawing2D.DashStyle.Solid)
          .Style.Font = New Font("Arial", 7, FontStyle.Regular)
          .ColumnSizingMode = TableSizingModeEnum.Auto
          .StretchColumns = StretchTableEnum.LastVectorOnPage
          .Width = C1.C1Preview.Unit.Auto

          With .Rows(0)
            .Style.TextAlignHorz = AlignHorzEnum.Center
          End With

          ' I_a and I_e are removed from the DataTable itself. DataColumnCollection.Remove throws
          ' if either column is absent.
          Dim dataTable = helper.ZeitintervalleDataTable

          Dim indexvis = 0
          ' Header cells are written only for schema columns not in this list. indexvis counts the
          ' visible columns, and the positions of J2_A and J2_E are recorded so those columns get
          ' double width.
          Dim fields As String() = {"I_a", "I_e", "ZeitsegmentID"}
          dataTable.Columns.Remove("I_a")
          dataTable.Columns.Remove("I_e")
          Dim numfields As String() = {"J2_A", "J2_E"}
          Dim numericCells = New List(Of Integer)()

          For Each spalte In helper.Schema(True)
            If Not fields.Contains(spalte.Name) Then
              If numfields.Contains(spalte.Name) Then numericCells.Add(indexvis)
              .Cells(0, indexvis).Text = spalte.HeaderText
              indexvis = indexvis + 1
            End If
          Next

          ' Column 0 gets a relative width. From column 3 on, each column gets 3.75 cm, or 7.5 cm
          ' at a recorded J2 position. Columns 1 and 2 keep auto sizing.
          .Cols(0).Width = New Unit(6, UnitTypeEnum.Relative)

          For index = 3 To .Cols.Count - 1
            Dim breite = 3.75
            If numericCells.Contains(index) Then
              breite = 7.5
            End If
            .Cols(index).Width = New Unit(breite, DimensionEnum.UserCm)
          Next

          Dim row = 1
          For Each dRow As DataRow In dataTable.Rows
            ' ZeitintervallID is treated as 1-based, so ID 1 looks up ZeitIntervalle(0). For a
            ' Bewegung interval, the POS, name and profile cells span four table rows.
            Dim zi As Integer = CInt(dRow("ZeitintervallID"))
            If TypeOf _komplexeLast.ZeitIntervalle(zi - 1) Is Bewegung Then
              .Cells(row, 0).SpanRows = 4
              .Cells(row, 1).SpanRows = 4
              .Cells(row, 2).SpanRows = 4
            End If
            .Cells(row, 0).Text = dRow("POS").ToString
            .Cells(row, 1).Text = dRow("Bezeichnung").ToString
            .Cells(row, 2).Text = dRow("ProfilType").ToString

            ' DataTable columns from index 5 onward shift two places left in the table, e.g.
            ' column 5 fills table column 3.
            For index = 5 To dataTable.Columns.Count - 1
              Dim wertObjekt = dRow(index)
              Dim _wert = N2Str(wertObjekt)
              Dim zahl As Double = 0

              ' Values that parse as numbers are formatted through ZahlenformatManager and
              ' right-aligned. Any other value is printed as its string.
              If Double.TryParse(_wert, zahl) Then
                .Cells(row, index - 2).Text = ZahlenformatManager.Instance.GetZahlFormatiert(CDbl(wertObjekt))
                .Cells(row, index - 2).Style.TextAlignHorz = AlignHorzEnum.Right
              Else
                .Cells(row, index - 2).Text = _wert
              End If
            Next
            row = row + 1
          Next

          ' Each cell that has a render object gets a 0.5 padding on every side whose padding is
          ' still empty. Padding set explicitly is kept.
          For Each cell As TableCell In .Cells
            If cell.RenderObject Is Nothing Then Continue For

            With cell.RenderObject.Style.Padding
              If .Top = Unit.Empty Then .Top = 0.5
              If .Bottom = Unit.Empty Then .Bottom = 0.5
              If .Right = Unit.Empty Then .Right = 0.5
              If .Left = Unit.Empty Then .Left = 0.5
            End With
          Next

          ' Outside the load documentation print, a portrait page follows the table.
          If _druckType <> DruckType.DokumentationLast Then
            .LayoutChangeAfter = New LayoutChangeNewPage
            CType(.LayoutChangeAfter, LayoutChangeNewPage).PageLayout = Me.PageLayout.Clone
            CType(.LayoutChangeAfter, LayoutChangeNewPage).PageLayout.PageSettings.Landscape = False
          End If
        End With
        Me.Body.Children.Add(table)
      End If

      ' The counter advances once for the whole section, including its ".3" subsection.
      _nummernFolge += 1
    End Sub

    ''' <summary>
    ''' Builds the transmission-elements section in one area, with a numbered heading and two
    ''' subsections. Each subsection has an image and a table: gear to load first, then motor to
    ''' gear.
    ''' </summary>
    Private Sub PrintUebertragungsElemente()
      Dim area = New RenderArea()
      Dim text = New RenderText
      text.Text = $"{_nummernFolge}. " & Main.gApp.Language.Text("NORROVIO_Druck_Uebertragungselemente")
      text.Style.Font = New Font("Arial", 12, FontStyle.Bold)
      area.Children.Add(GetStandardUeberschrift(text))

      text = New RenderText
      text.Text = Main.gApp.Language.Text("NORROVIO_Druck_UebertragungselementeGetriebeApplik")
      text.Style.Font = New Font("Arial", 10, FontStyle.Bold)
      area.Children.Add(GetStandardUeberschrift(text))
      area.Children.Add(GetVerbindungsElementGetriebeLastAktivImage())

      Dim table = GetNewTable(NORROVIOColors.FensaniaGruen)
      With table
        Dim index = 1

        ' Each item fills one row, starting at row 1, with its translated name, its symbol as a
        ' formatted paragraph, and its value followed by its unit.
        For Each item In GetVerbindungselementDruckliste(_regelstrecke.VerbindungsElementGetriebeLast)
          .Cells(index, 0).Text = Main.gApp.Language.Text(item.BezeichnungsSprachcode)
          .Cells(index, 1).RenderObject = GetFormattedParagraph(item.Zeichen)
          .Cells(index, 2).Text = $"{item.Wert} {item.Einheit}"
          index += 1
        Next

        DefiniereInnenabstandUndGridLines(table)
      End With
      area.Children.Add(table)

      text = New RenderText
      text.Text = Main.gApp.Language.Text("NORROVIO_Druck_UebertragungselementeMotorGetriebe")
      text.Style.Font = New Font("Arial", 10, FontStyle.Bold)
      area.Children.Add(GetStandardUeberschrift(text))

      area.Children.Add(GetVerbindungsElementMotorGetriebeAktivImage())

      table = GetNewTable(NORROVIOColors.FensaniaGruen)
      With table
        Dim index = 1

        For Each item In GetVerbindungselementDruckliste(_regelstrecke.VerbindungsElementMotorGetriebe)
          .Cells(index, 0).Text = Main.gApp.Language.Text(item.BezeichnungsSprachcode)
          .Cells(index, 1).RenderObject = GetFormattedParagraph(item.Zeichen)
          .Cells(index, 2).Text = $"{item.Wert} {item.Einheit}"
          index += 1
        Next

        DefiniereInnenabstandUndGridLines(table)
      End With
      area.Children.Add(table)

      ' MoveContent moves the whole area to the next page rather than splitting it. The page break
      ' after the area starts the following section on a fresh page.
      area.SplitVertBehavior = SplitBehaviorEnum.MoveContent
      area.BreakAfter = BreakEnum.Page
      Me.Body.Children.Add(area)

      ' This heading is always numbered, so the counter advances every time this method runs.
      _nummernFolge += 1
    End Sub

  End Class
End Namespace
