' Turns a parsed CSV table into the time segments of a load profile. Importieren runs a fixed
' pipeline. It builds an empty target table whose columns follow EinheitUndMassNameComparer.Order
' and maps them to CSV positions, then reads and unit-converts the values and fills missing start
' or end columns from their counterparts. Next it turns times into durations, optionally carries
' torques through motor, couplings and gearbox, and optionally chains each row's end values to the
' next row's start values. Finally it replaces the profile's ZeitIntervalle with one calculated
' EinzelSegment per row. GetDataTableMitEinheit is a separate preview of the same _csv, which
' ReadDataTableMitEinheit changes by deleting its first row.
Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf

Namespace Last.Importe.CsvImport
    ''' <summary>
    ''' The class keeps the raw CSV for its lifetime; each import builds its own DataTableMitEinheit
    ''' but writes its results into the KomplexeLastFall passed in.
    ''' </summary>
    Public Class CsvImportManager

        ''' <summary>
        ''' GetDataTableMitEinheit expects field names in row 0 and unit texts in row 1 of this
        ''' table, and ReadDataTableMitEinheit removes row 0 in place.
        ''' </summary>
        Private ReadOnly _csv As DataTable
        Private _MotorMomentGeringerAlsGetriebeMomentErrors As Integer

        ''' <summary>
        ''' Counts GetAbtriebsmoment calls whose torque fell into no sign case with its magnitude
        ''' below 80 percent of the loss; each row can add up to two, one for T_a and one for T_e.
        ''' Importieren resets it to 0.
        ''' </summary>
        Public Property MotorMomentGeringerAlsGetriebeMomentErrors() As Integer
            Get
                Return _MotorMomentGeringerAlsGetriebeMomentErrors
            End Get
            Set(ByVal value As Integer)
                _MotorMomentGeringerAlsGetriebeMomentErrors = value
            End Set
        End Property

        Public Sub New(ByVal csv As DataTable)
            _csv = csv
        End Sub

        ''' <summary>
        ''' The ColumnIndex stored for a column is the position of its control in the list, and
        ''' WerteEinlesen reads that CSV column position, so the controls must be in CSV column
        ''' order. Names without a control get ColumnIndex -1 and no unit.
        ''' </summary>
        Private Function CreateDataTableMitEinheit(ByVal wertUndEinheitControls As List(Of EinheitUndMaß)) As DataTableMitEinheit
            Dim dataTableMitEinheit = New DataTableMitEinheit()
            dataTableMitEinheit.Columns = New List(Of CsvSpalteMitEinheit)
            Dim table = New DataTable()
            For Each name In EinheitUndMassNameComparer.Order
                table.Columns.Add(name, GetType(Double))
                ' SingleOrDefault throws if two controls carry the same name.
                Dim einheitUndMas = wertUndEinheitControls.SingleOrDefault(Function(c) c.Name = name)


                If einheitUndMas Is Nothing Then
                    dataTableMitEinheit.Columns.Add(New CsvSpalteMitEinheit(name, Nothing, Nothing, -1))
                Else
                    dataTableMitEinheit.Columns.Add(
                        New CsvSpalteMitEinheit(name, einheitUndMas.Einheit, einheitUndMas.Maß, wertUndEinheitControls.IndexOf(einheitUndMas)))
                End If
            Next
            dataTableMitEinheit.Table = table
            Return dataTableMitEinheit
        End Function

        ''' <summary>
        ''' Runs after KorrigiereDatenMitEinheit, so the chained values are already gear-converted
        ''' and torque-corrected, and in absolute-time mode the trailing row is already gone.
        ''' </summary>
        Private Sub KurveInterpolieren(
            ByVal dataTableMitEinheit As DataTableMitEinheit,
            ByVal kurvenverlaufInterpoliert As Boolean)
            If kurvenverlaufInterpoliert Then
                Dim index = 0

                For Each row As DataRow In dataTableMitEinheit.Table.Rows
                    ' The last row has no successor and keeps its own end values. n, v and T are
                    ' chained.
                    If index + 1 = dataTableMitEinheit.Table.Rows.Count Then
                        Exit For
                    End If

                    ' Example: rows with n_a 100, 200, 300 end up with n_e 200, 300 and the last
                    ' row's own n_e.
                    row("n_e") = dataTableMitEinheit.Table.Rows(index + 1)("n_a")
                    row("v_e") = dataTableMitEinheit.Table.Rows(index + 1)("v_a")
                    row("T_e") = dataTableMitEinheit.Table.Rows(index + 1)("T_a")

                    index += 1
                Next
            End If
        End Sub


        ''' <summary>
        ''' Must run after AnfangEndWerteSetzen, because the torque and gear conversions read both
        ''' start and end columns.
        ''' </summary>
        Private Sub KorrigiereDatenMitEinheit(
            ByVal dataTableMitEinheit As DataTableMitEinheit, ByVal getriebe As Getriebe,
            ByVal umgebungsrechner As UmgebungsRechner, ByVal motor As Motor,
            ByVal verbindungsElementMotorGetriebe As Verbindungselemente.Verbindungselement,
            ByVal verbindungsElementGetriebeLast As Verbindungselemente.Verbindungselement,
             ByVal zeitInkremental As Boolean, ByVal motorTraceImport As Boolean, ByVal lastprofiler As KomplexeLastFall)
            Dim index = 0

            Dim importTp =
                    dataTableMitEinheit.Columns.Single(Function(c) c.Name.Equals("T_a"))

            Dim importTpEnde =
            dataTableMitEinheit.Columns.Single(Function(c) c.Name.Equals("T_e"))

            ' Also true when the T columns were filled from current columns, since
            ' StromstaerkeColumnsErsetzen moved the current column indexes onto them.
            Dim tpImportieren As Boolean = importTp.ColumnIndex >= 0 OrElse importTpEnde.ColumnIndex >= 0
            For Each row As DataRow In dataTableMitEinheit.Table.Rows
                ' In absolute-time mode the last row has no following timestamp to form a
                ' duration, so it is dropped and the loop ends at once; with a single row the
                ' table ends empty.
                If Not zeitInkremental And (index + 1 = dataTableMitEinheit.Table.Rows.Count) Then
                    dataTableMitEinheit.Table.Rows.Remove(row)
                    Exit Sub
                End If

                ' The next row still holds its raw timestamp because rows are changed in order.
                ' Example: t 0, 2, 5 becomes 2, 3 and the row at 5 is removed.
                If Not zeitInkremental Then
                    row("t") = dataTableMitEinheit.Table.Rows(index + 1).Field(Of Double)("t") -
                               row.Field(Of Double)("t")
                End If

                ' Torques are converted before the gear conversion below, so TpUmrechnen sees the
                ' speeds as imported.
                If motorTraceImport Then
                    If tpImportieren Then
                        TpUmrechnen(
                            row, getriebe, umgebungsrechner, motor, verbindungsElementMotorGetriebe,
                            verbindungsElementGetriebeLast, lastprofiler)
                    End If
                End If

                GetriebeUebersetzungUmrechnen(row, dataTableMitEinheit, getriebe)

                index += 1
            Next
        End Sub

        ''' <summary>
        ''' Does nothing without a gearbox; missing speed values are treated as 0 and written back
        ''' as converted numbers.
        ''' </summary>
        Private Sub GetriebeUebersetzungUmrechnen(row As DataRow, dataTableMitEinheit As DataTableMitEinheit, getriebe As Getriebe)
            If getriebe IsNot Nothing Then
                Dim importNa = dataTableMitEinheit.Columns.Single(Function(c) c.Name = "n_a")
                row("n_a") = KomplexeLastFall.UmrechnenNachGetriebeÜbersetzung(row.Field(Of Double?)("n_a").GetValueOrDefault(), importNa.Mass, getriebe)

                Dim importNe = dataTableMitEinheit.Columns.Single(Function(c) c.Name = "n_e")
                row("n_e") = KomplexeLastFall.UmrechnenNachGetriebeÜbersetzung(row.Field(Of Double?)("n_e").GetValueOrDefault(), importNe.Mass, getriebe)
            End If
        End Sub

        ''' <summary>
        ''' Both torques of a row use the same acceleration, from start speed, end speed and the
        ''' row's duration; only the speed magnitude passed on differs, start speed for T_a and end
        ''' speed for T_e.
        ''' </summary>
        Private Sub TpUmrechnen(
            ByVal row As DataRow, ByVal getriebe As Getriebe, ByVal umgebungsrechner As UmgebungsRechner,
            ByVal motor As Motor, ByVal verbindungsElementMotorGetriebe As Verbindungselemente.Verbindungselement,
            ByVal verbindungsElementGetriebeLast As Verbindungselemente.Verbindungselement, ByVal lastprofiler As KomplexeLastFall)
            ' Each speed is wrapped in unit (16, 9) and read out in unit (16, 1) before use.
            Dim drehzahlEinheit As Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(16S, 1S)
            Dim geschwindigkeitsEinheit As Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(16S, 9S)

            Dim startGeschwindigkeit As Double
            Dim endGeschwindigkeit As Double

            ' The application's movement type picks rotational or linear speed columns; missing
            ' values count as 0.
            If lastprofiler.NORROVIOApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Rotation Then
                startGeschwindigkeit = New TechnischerWert(row.Field(Of Double?)("n_a").GetValueOrDefault(), geschwindigkeitsEinheit, Einheiten.Maß.Geschwindigkeit).GetKalkWert(drehzahlEinheit)
                endGeschwindigkeit = New TechnischerWert(row.Field(Of Double?)("n_e").GetValueOrDefault(), geschwindigkeitsEinheit, Einheiten.Maß.Geschwindigkeit).GetKalkWert(drehzahlEinheit)
            Else
                startGeschwindigkeit = New TechnischerWert(row.Field(Of Double?)("v_a").GetValueOrDefault(), geschwindigkeitsEinheit, Einheiten.Maß.Geschwindigkeit).GetKalkWert(drehzahlEinheit)
                endGeschwindigkeit = New TechnischerWert(row.Field(Of Double?)("v_e").GetValueOrDefault(), geschwindigkeitsEinheit, Einheiten.Maß.Geschwindigkeit).GetKalkWert(drehzahlEinheit)
            End If

            ' In incremental mode this is the imported value; a duration of 0 makes the
            ' acceleration in GetTpValue infinite or NaN rather than throwing.
            Dim zeit = row.Field(Of Double)("t")

            row("T_a") = GetTpValue(
                GetDoubleValue(row, "T_a"), Math.Abs(startGeschwindigkeit), getriebe, umgebungsrechner, motor,
                verbindungsElementMotorGetriebe, verbindungsElementGetriebeLast, startGeschwindigkeit,
                endGeschwindigkeit, zeit)
            row("T_e") = GetTpValue(
                GetDoubleValue(row, "T_e"), Math.Abs(endGeschwindigkeit), getriebe, umgebungsrechner, motor,
                verbindungsElementMotorGetriebe, verbindungsElementGetriebeLast, startGeschwindigkeit,
                endGeschwindigkeit, zeit)
        End Sub

        ''' <summary>
        ''' Text that does not parse under the current culture, including DBNull, which becomes an
        ''' empty string, yields 0. This overload reads the cell by position.
        ''' </summary>
        Private Function GetDoubleValue(dataRow As DataRow, columnIndex As Integer) As Double
            Dim value As Double
            If Not Double.TryParse(dataRow(columnIndex).ToString(), value) Then
                value = 0
            End If
            Return value
        End Function

        ''' <summary>
        ''' Same rule as the positional overload, but looks the cell up by column name.
        ''' </summary>
        Private Function GetDoubleValue(dataRow As DataRow, columnName As String) As Double
            Dim value As Double
            If Not Double.TryParse(dataRow(columnName).ToString(), value) Then
                value = 0
            End If
            Return value
        End Function

        ''' <summary>
        ''' Only columns not read from the CSV are filled, so imported values are never overwritten.
        ''' If only X_e was imported, X_a receives its values; if neither side was imported, both
        ''' stay empty.
        ''' </summary>
        Private Sub AnfangEndWerteSetzen(dataTableMitEinheit As DataTableMitEinheit)
            For Each minimalColumn As CsvSpalteMitEinheit In dataTableMitEinheit.Columns.Where(Function(c) c.ColumnIndex < 0)
                KopiereSpaltenWerteFallsKeineWerteVorhanden(dataTableMitEinheit, minimalColumn, "_a", "_e")
                KopiereSpaltenWerteFallsKeineWerteVorhanden(dataTableMitEinheit, minimalColumn, "_e", "_a")
            Next
        End Sub

        ''' <summary>
        ''' The counterpart found by swapping the suffix must exist in Columns, else Single throws;
        ''' names without the suffix are skipped.
        ''' </summary>
        Private Sub KopiereSpaltenWerteFallsKeineWerteVorhanden(
            ByVal dataTableMitEinheit As DataTableMitEinheit, ByVal column As CsvSpalteMitEinheit, ByVal quelleEndung As String, ByVal zielEndung As String)
            If column.Name.EndsWith(quelleEndung) Then
                Dim name As String = column.Name.Replace(quelleEndung, "")
                Dim quellColumn As CsvSpalteMitEinheit = dataTableMitEinheit.Columns.Single(Function(c) c.Name = name & zielEndung)

                SpaltenWerteKopieren(dataTableMitEinheit, quellColumn, column)
            End If
        End Sub

        Private Sub SpaltenWerteKopieren(
            ByVal dataTableMitEinheit As DataTableMitEinheit, ByVal quellColumn As CsvSpalteMitEinheit, ByVal zielColumn As CsvSpalteMitEinheit)
            ' Unit and measure are taken over too, so the filled column reports the same unit as
            ' the column it was copied from.
            zielColumn.Einheit = quellColumn.Einheit
            zielColumn.Mass = quellColumn.Mass

            For Each row As DataRow In dataTableMitEinheit.Table.Rows
                row(zielColumn.Name) = row(quellColumn.Name)
            Next
        End Sub

        ''' <summary>
        ''' Returns the same instance it was given, now filled with rows.
        ''' </summary>
        Private Function ReadDataTableMitEinheit(
            ByVal dataTableMitEinheit As DataTableMitEinheit, ByVal kT As Double) As DataTableMitEinheit
            Dim wert As Double
            ' Removes the field-name row from _csv itself, so later calls of this or
            ' GetDataTableMitEinheit see the rows shifted by one.
            _csv.Rows.RemoveAt(0)
            ' The array is taken before StromstaerkeColumnsErsetzen changes ColumnIndex values, so
            ' the read below still treats the I_ columns as imported.
            Dim columns = dataTableMitEinheit.Columns.Where(Function(c) c.ColumnIndex >= 0).ToArray
            Dim index = 0
            For Each row As DataRow In _csv.Rows
                ' index only grows when a row is added, so every leading row without any numeric
                ' cell, such as the unit row, is skipped; after the first data row, non-numeric
                ' rows are added too, with 0 for unparsable cells.
                If index = 0 AndAlso Not row.ItemArray.Any(Function(i) Double.TryParse(i.ToString(), wert)) Then
                    Continue For
                End If

                Dim newRow As DataRow = dataTableMitEinheit.Table.NewRow
                ' Each cell goes through TechnischerWert with the column's unit and measure, so
                ' the table holds calculation values.
                WerteEinlesen(row, newRow, kT, columns)
                dataTableMitEinheit.Table.Rows.Add(newRow)

                index += 1
            Next

            StromstaerkeColumnsErsetzen(columns, dataTableMitEinheit)

            Return dataTableMitEinheit
        End Function

        Private Sub WerteEinlesen(
            ByVal row As DataRow, ByVal newRow As DataRow, ByVal kt As Double,
    ByVal columns As IEnumerable(Of CsvSpalteMitEinheit))


            For Each column As CsvSpalteMitEinheit In columns
                Dim kalkWert As Double = New TechnischerWert(GetDoubleValue(row, column.ColumnIndex), column.Einheit, column.Mass).ToKalkWert().Wert

                ' A current column is stored in the matching torque column scaled by kT; e.g. I_a
                ' of 2 with kT 1.5 gives T_a of 3. If both I_a and T_a are read, the one later in
                ' column order wins.
                If column.Name.StartsWith("I_") Then
                    newRow(column.Name.Replace("I_", "T_")) = kalkWert * kt
                Else
                    newRow(column.Name) = kalkWert
                End If
            Next
        End Sub

        ''' <summary>
        ''' Afterwards the T_ column counts as imported and the I_ column as missing, so
        ''' KorrigiereDatenMitEinheit and AnfangEndWerteSetzen treat the torque as read from the
        ''' CSV.
        ''' </summary>
        Private Sub StromstaerkeColumnsErsetzen(
            ByVal columns As IEnumerable(Of CsvSpalteMitEinheit), ByVal dataTableMitEinheit As DataTableMitEinheit)
            Dim stromstaerkeColumns = columns.Where(Function(c) c.Name.StartsWith("I_")).ToArray

            If stromstaerkeColumns.Any Then
                For Each currentStromstaerkeColumn As CsvSpalteMitEinheit In stromstaerkeColumns
                    ' Every I_ column needs a T_ column with the same suffix, or Single throws.
                    Dim tpColumn = dataTableMitEinheit.Columns.Single(Function(c) c.Name = currentStromstaerkeColumn.Name.Replace("I_", "T_"))
                    tpColumn.ColumnIndex = currentStromstaerkeColumn.ColumnIndex
                    currentStromstaerkeColumn.ColumnIndex = -1
                Next
            End If
        End Sub

        ''' <summary>
        ''' Builds a preview apart from the import pipeline: names from row 0, unit text from row 1
        ''' (blanked when it is a number), and string-typed columns holding only rows whose cells
        ''' are all numeric or empty. The _csv columns must be string-typed and hold at least two
        ''' rows.
        ''' </summary>
        Public Function GetDataTableMitEinheit() As DataTableMitEinheit
            Dim table = New DataTable()

            Dim columns As List(Of CsvSpalteMitEinheit) = New List(Of CsvSpalteMitEinheit)()

            For Each column As DataColumn In _csv.Columns
                Dim field As String = _csv.Rows(0).Field(Of String)(column.ColumnName)
                Dim einheitText As String = _csv.Rows(1).Field(Of String)(column.ColumnName)

                Dim value As Double
                If Double.TryParse(einheitText, value) Then
                    einheitText = ""
                End If
                Dim csvSpalte As CsvSpalteMitEinheit = New CsvSpalteMitEinheit(field, New Einheit() With
                    {.Einheit = einheitText}, Nothing, -1)
                columns.Add(csvSpalte)

                table.Columns.Add(column.ColumnName, GetType(String))
            Next

            ' Iterates all rows, including rows 0 and 1; text headers are dropped by the
            ' non-numeric rule below, not by position.
            For Each row As DataRow In _csv.AsEnumerable
                Dim newRow As DataRow = table.NewRow
                Dim importiereZeile = True

                Dim doubleWert As Double
                Dim index = 0
                For i = 0 To _csv.Columns.Count - 1
                    Dim unit As String = row.Field(Of String)(i)
                    Dim floatWert As Double?
                    floatWert = Nothing
                    ' The original text is parsed first and kept as a fallback before the dot is
                    ' turned into a comma.
                    If Double.TryParse(unit, doubleWert) Then
                        floatWert = doubleWert
                    End If

                    If (Not String.IsNullOrEmpty(unit)) Then
                        unit = unit.Replace(".", ",")
                    End If

                    ' The comma form wins when it parses. Under a culture with comma decimals,
                    ' "1.5" parses as 15 because the dot is a group separator, while "1,5" gives
                    ' 1.5, which is stored.
                    If Double.TryParse(unit, doubleWert) Then
                        newRow.Item(i) = doubleWert
                    ElseIf floatWert.HasValue Then
                        newRow.Item(i) = floatWert.Value
                    ElseIf String.IsNullOrEmpty(unit) Then
                        index += 1
                    Else
                        ' A single non-empty, non-numeric cell drops the whole row.
                        importiereZeile = False
                        Exit For
                    End If
                Next

                ' index counts empty cells, so a row with every cell empty is dropped too.
                If index = _csv.Columns.Count Then
                    importiereZeile = False
                End If

                If importiereZeile Then
                    table.Rows.Add(newRow)
                End If
            Next

            Return New DataTableMitEinheit With {.Columns = columns.ToList(), .Table = table}
        End Function

        ''' <summary>
        ''' Replaces the profile's intervals rather than appending to them.
        ''' </summary>
        Private Sub ExportiereDatenZuSegmenten(
            ByVal dataTableMitEinheit As DataTableMitEinheit, ByVal lastprofiler As KomplexeLastFall, ByVal zeitIntervallBeschreibung As String)
            lastprofiler.ZeitIntervalle.Clear()

            For Each row As DataRow In dataTableMitEinheit.Table.Rows
                Dim einzelSegment As New EinzelSegment(lastprofiler.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults)

                einzelSegment.Beschreibung = zeitIntervallBeschreibung
                ' Field(Of Double) throws on an empty cell, so t and the chosen speed columns must
                ' be filled on every row by now.
                einzelSegment.Zeit = row.Field(Of Double)("t")

                If lastprofiler.NORROVIOApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Rotation Then
                    einzelSegment.StartGeschwindigkeit = row.Field(Of Double)("n_a")
                    einzelSegment.EndGeschwindigkeit = row.Field(Of Double)("n_e")
                Else
                    einzelSegment.StartGeschwindigkeit = row.Field(Of Double)("v_a")
                    einzelSegment.EndGeschwindigkeit = row.Field(Of Double)("v_e")
                End If

                ' Extra data only gets values for columns that exist in the target table; empty
                ' cells become 0.
                SetZusatzDatenDefaultsStartUndEndWerte(row, lastprofiler, einzelSegment)

                lastprofiler.ZeitIntervalle.Add(einzelSegment)
            Next

            ' ForAll blocks until every segment's Calculate has run; they run in parallel and in
            ' no fixed order, so Calculate must not depend on other segments.
            lastprofiler.ZeitIntervalle.AsParallel.ForAll(Sub(z) z.Calculate())
        End Sub

        Private Sub SetZusatzDatenDefaultsStartUndEndWerte(
            row As DataRow, lastprofiler As KomplexeLastFall, einzelSegment As EinzelSegment)
            For Each segmentDatenDefault In lastprofiler.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults
                If row.Table.Columns.Contains(segmentDatenDefault.Name & "_a") Then
                    EinzelsegmentStartWertZuweisen(segmentDatenDefault.Name, einzelSegment, row)
                End If
                If row.Table.Columns.Contains(segmentDatenDefault.Name & "_e") Then
                    EinzelsegmentEndWertZuweisen(segmentDatenDefault.Name, einzelSegment, row)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Single requires the segment to hold exactly one extra-data entry with this name.
        ''' </summary>
        Private Sub EinzelsegmentStartWertZuweisen(
            ByVal zusatzDefaultName As String, ByVal einzelSegment As EinzelSegment, ByVal row As DataRow)
            Dim spaltenName As String = zusatzDefaultName & "_a"
            einzelSegment.ZusatzDatenList.Single(Function(z) z.Name.Equals(zusatzDefaultName)).StartWert = row.Field(Of Double?)(spaltenName).GetValueOrDefault()
        End Sub

        Private Sub EinzelsegmentEndWertZuweisen(
            ByVal zusatzDefaultName As String, ByVal einzelSegment As EinzelSegment, ByVal row As DataRow)
            Dim spaltenName As String = zusatzDefaultName & "_e"
            einzelSegment.ZusatzDatenList.Single(Function(z) z.Name.Equals(zusatzDefaultName)).EndWert = row.Field(Of Double?)(spaltenName).GetValueOrDefault()
        End Sub

        ''' <summary>
        ''' The order of steps is fixed; each step depends on the table state left by the one
        ''' before.
        ''' </summary>
        Public Sub Importieren(
            ByVal zeitInkremental As Boolean, ByVal lastprofiler As KomplexeLastFall, ByVal getriebe As Getriebe,
            ByVal umgebungsbedingungen As Umgebungsbedingungen.Umgebungsbedingungen,
            ByVal motor As Motor, ByVal verbindungsElementMotorGetriebe As Verbindungselemente.Verbindungselement,
            ByVal verbindungsElementGetriebeLast As Verbindungselemente.Verbindungselement, ByVal wertUndEinheitControls As IEnumerable(Of EinheitUndMaß),
            ByVal zeitIntervallBeschreibung As String, ByVal motorImport As Boolean, ByVal kT As Double, ByVal kurvenverlaufInterpoliert As Boolean)
            Dim umgebungsrechner = New UmgebungsRechner()

            ' The environment calculator is only fed when both gearbox and environment are given;
            ' otherwise the fresh, unread instance is passed on.
            If umgebungsbedingungen IsNot Nothing AndAlso getriebe IsNot Nothing Then

                umgebungsrechner.ReadGetriebe(getriebe.FensaniaGetriebe)
                umgebungsrechner.ReadUmgebung(umgebungsbedingungen)
            End If

            MotorMomentGeringerAlsGetriebeMomentErrors = 0

            Dim dataTableMitEinheit As DataTableMitEinheit = CreateDataTableMitEinheit(wertUndEinheitControls.ToList())

            ' The return value is the same object, so it is ignored.
            ReadDataTableMitEinheit(dataTableMitEinheit, kT)
            AnfangEndWerteSetzen(dataTableMitEinheit)

            KorrigiereDatenMitEinheit(
                dataTableMitEinheit, getriebe, umgebungsrechner, motor, verbindungsElementMotorGetriebe,
                verbindungsElementGetriebeLast, zeitInkremental, motorImport, lastprofiler)

            KurveInterpolieren(dataTableMitEinheit, kurvenverlaufInterpoliert)

            ExportiereDatenZuSegmenten(dataTableMitEinheit, lastprofiler, zeitIntervallBeschreibung)
        End Sub

        ''' <summary>
        ''' Carries the torque from the motor side to the load side. It subtracts the inertia torque
        ''' of the motor and the motor-side coupling, converts through the gearbox with its losses,
        ''' then subtracts the load-side coupling's inertia torque. Motor and both couplings are
        ''' dereferenced, so they must be set whenever torques are converted.
        ''' </summary>
        Private Function GetTpValue(
            ByVal wert As Double, ByVal drehzahlbetrag As Double, ByVal getriebe As Getriebe,
            ByVal umgebungsrechner As UmgebungsRechner, ByVal motor As Motor,
            ByVal verbindungsElementMotorGetriebe As Verbindungselemente.Verbindungselement,
            ByVal verbindungsElementGetriebeLast As Verbindungselemente.Verbindungselement, ByVal startGeschwindigkeit As Double,
            ByVal endGeschwindigkeit As Double, ByVal zeit As Double) As Double
            ' Example: speeds 0 to 100 over a duration of 2 give acceleration 50 and mean speed
            ' 50.
            Dim beschleunigung = (endGeschwindigkeit - startGeschwindigkeit) / zeit
            Dim mittlereDrehzahl = (endGeschwindigkeit + startGeschwindigkeit) / 2

            wert = MotorUmrechnung(wert, motor, beschleunigung)
            wert = WellenUmrechnung(wert, verbindungsElementMotorGetriebe, beschleunigung)

            wert = GetriebeUmrechnen(
                wert, getriebe, umgebungsrechner, beschleunigung, mittlereDrehzahl, drehzahlbetrag)

            wert = WellenUmrechnung(wert, verbindungsElementGetriebeLast, beschleunigung)

            Return wert
        End Function


        ''' <summary>
        ''' Reads the value as unit (10, 2) and returns it in unit (10, 1).
        ''' </summary>
        Private Function GetKgm2Massentraegheit(ByVal wert As Double) As Double
            Dim einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(10S, 2S)
            Dim kgm2 As Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(10S, 1S)

            Return New TechnischerWert(wert, einheit, Einheiten.Maß.Trägheit).GetKalkWert(kgm2)
        End Function

        Private Function MotorUmrechnung(
            ByVal wert As Double, ByVal motor As Motor, ByVal beschleunigung As Double) As Double
            Return GetTpValueMassentraegheitUndBeschleunigung(wert, GetKgm2Massentraegheit(motor.Massenträgheitsmoment), beschleunigung)
        End Function

        Private Function WellenUmrechnung(
            ByVal wert As Double, ByVal verbindungsElement As Verbindungselemente.Verbindungselement,
            ByVal beschleunigung As Double) As Double
            Return GetTpValueMassentraegheitUndBeschleunigung(wert, GetKgm2Massentraegheit(verbindungsElement.GetMassentraegheit()), beschleunigung)
        End Function

        ''' <summary>
        ''' Inertia torque, J times acceleration, is subtracted; e.g. 10 minus 0.002 times 500 gives
        ''' 9.
        ''' </summary>
        Private Function GetTpValueMassentraegheitUndBeschleunigung(
            ByVal wert As Double, ByVal massentraegheit As Double, ByVal beschleunigung As Double) As Double
            Return wert - massentraegheit * beschleunigung
        End Function

        ''' <summary>
        ''' Without a gearbox the ratio is 1, inertia 0 and loss 0, so GetAbtriebsmoment returns the
        ''' input unchanged.
        ''' </summary>
        Private Function GetriebeUmrechnen(
            ByVal wert As Double, ByVal getriebe As Getriebe, ByVal umgebungsrechner As UmgebungsRechner,
            ByVal beschleunigung As Double, ByVal mittlereDrehzahl As Double,
            ByVal drehzahlBetrag As Double) As Double
            Dim uebersetzung As Double = 1
            Dim getriebeMassentraegheit As Double = 0

            If getriebe IsNot Nothing Then
                uebersetzung = getriebe.Uebersetzung
                getriebeMassentraegheit = GetKgm2Massentraegheit(getriebe.J1)
            End If

            ' Example: input 9, gear inertia torque 0, ratio 5 gives 45 on the output side.
            Dim abtriebsMoment As Double = (wert - getriebeMassentraegheit * beschleunigung) * uebersetzung

            Dim verlustmomentAktuell As Double
            Dim verlustmomentNeu As Double

            If getriebe IsNot Nothing Then
                ' Only with a gearbox is the speed magnitude moved from unit (16, 1) to unit (16,
                ' 5), both for the loss lookup and for GetAbtriebsmoment.
                Dim drehzahlEinheit As Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(16S, 5S)
                Dim umdrehungenEinheit As Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(16S, 1S)

                drehzahlBetrag = New TechnischerWert(drehzahlBetrag, umdrehungenEinheit, Einheiten.Maß.Geschwindigkeit).GetKalkWert(drehzahlEinheit)

                Dim count = 0

                ' verlustmomentAktuell starts at 0, so the first lookup uses the full output
                ' torque.
                Dim vm = Math.Abs(abtriebsMoment) - verlustmomentAktuell

                verlustmomentNeu = umgebungsrechner.BerechneVerlustmoment_Tv(drehzahlBetrag, vm)

                ' Fixed-point iteration: the loss is recomputed from the output torque minus the
                ' previous loss until two successive values differ by less than 1 percent. The
                ' loop always runs once unless the first loss is 0; then 0/0 is NaN, the
                ' comparison is false and the loss stays 0.
                While (Math.Abs(verlustmomentAktuell / verlustmomentNeu - 1) >= 0.01)
                    verlustmomentAktuell = verlustmomentNeu

                    ' Caps the work at 21 loss lookups in total; at the cap, the last computed
                    ' loss is used.
                    If count = 20 Then
                        Exit While
                    End If

                    vm = Math.Abs(abtriebsMoment) - verlustmomentAktuell
                    verlustmomentNeu = umgebungsrechner.BerechneVerlustmoment_Tv(drehzahlBetrag, vm)
                    count += 1
                End While
            End If

            Return GetAbtriebsmoment(
                drehzahlBetrag, beschleunigung, mittlereDrehzahl,
                abtriebsMoment, verlustmomentNeu, uebersetzung)
        End Function

        ''' <summary>
        ''' Results are never negative: arguments below 1 give 0 instead of a negative or undefined
        ''' logarithm.
        ''' </summary>
        Private Function Ln(ByVal wert As Double) As Double
            If wert < 1 Then
                Return 0
            End If
            Return Math.Log(wert)
        End Function

        ''' <summary>
        ''' Decides whether the loss, scaled by the ratio, is subtracted from or added to the output
        ''' torque, using the sign of speed over acceleration and the sign of the torque. Zero speed
        ''' or zero acceleration is first replaced by plus or minus 1 so the quotient is defined.
        ''' </summary>
        Private Function GetAbtriebsmoment(
            ByVal drehzahlBetrag As Double, ByVal beschleunigung As Double, ByVal mittlereDrehzahl As Double,
            ByVal abtriebsMoment As Double, ByVal verlustmoment As Double, ByVal uebersetzung As Double) As Double
            ' drehzahlBetrag arrives as a magnitude, so a negative value only arises here, when
            ' the speed is 0 and the mean speed is negative.
            If drehzahlBetrag = 0 Then
                If mittlereDrehzahl >= 0 Then
                    drehzahlBetrag = 1
                Else
                    drehzahlBetrag = -1
                End If
            End If

            If beschleunigung = 0 Then
                If drehzahlBetrag >= 0 Then
                    beschleunigung = 1
                Else
                    beschleunigung = -1
                End If
            End If

            Dim vorzeichen As Double

            ' Since the speed is a magnitude, this sign normally follows the acceleration: at
            ' least 0 when accelerating, below 0 when braking.
            Dim vorzeichenwechselbeschleunigung As Double = drehzahlBetrag / beschleunigung

            ' Example with loss 2 and ratio 5: output torque 45 while accelerating gives 45 minus
            ' 10, which is 35; output torque 6 while braking matches the third case and gives 16.
            If vorzeichenwechselbeschleunigung >= 0 AndAlso abtriebsMoment - verlustmoment * uebersetzung >= 0 Then
                vorzeichen = -1
            ElseIf vorzeichenwechselbeschleunigung >= 0 AndAlso abtriebsMoment + verlustmoment * uebersetzung < 0 Then
                vorzeichen = 1
            ElseIf vorzeichenwechselbeschleunigung < 0 AndAlso abtriebsMoment + verlustmoment * uebersetzung >= 0 Then
                vorzeichen = 1
            ElseIf vorzeichenwechselbeschleunigung < 0 AndAlso abtriebsMoment - verlustmoment * uebersetzung < 0 Then
                vorzeichen = -1
            Else
                ' Reached when accelerating with the torque inside the loss band. E.g. torque 6,
                ' loss 2, ratio 5: 6 minus 10 and 6 plus 10 fit no case, and 6/5 = 1.2 is below
                ' 1.6, so the counter grows. The torque becomes 0 either way.
                If Math.Abs(abtriebsMoment / uebersetzung) < 0.8 * verlustmoment Then
                    MotorMomentGeringerAlsGetriebeMomentErrors += 1
                End If

                Return 0
            End If

            Return abtriebsMoment + vorzeichen * (verlustmoment * uebersetzung)
        End Function

    End Class
End Namespace
