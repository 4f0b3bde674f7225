' Builds the measuring-point chapter and the messages-and-notes chapter of a printed drive-train
' document, and composes the drive-train diagram that sits beside each value table. PrintMessuhren
' adds one RenderArea per measuring point. Each area holds a heading, a diagram with that point
' highlighted and a value table filled row by row through FillMessuhr. PrintAllgemeinerHinweis
' lists the non-info entries of _meldungen and then adds a fixed notes paragraph. Both methods
' advance the shared chapter counter _nummernFolge, so the order in which they are called sets the
' chapter numbers. The image helpers turn the app type, gearbox series and coupling types into
' resource names, load the bitmaps and hand them to RegelstreckenImageHelper, using deactivated
' images for parts that are not passed in.
Option Strict On

Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.DriveControl.Regelstrecke.Last.Bewegung
Imports NORROVIO.UI.Motor.EigeneMotoren
Imports NORROVIO.DriveControl.Regelstrecke.Setup
Imports ImageMagick

Imports RS = NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.Lib.Color
Imports NORROVIO.Calc

Namespace UI.Drucken
    Partial Public Class DokumentationRegelstrecke
        Inherits C1.C1Preview.C1PrintDocument
        Public Enum DruckType
            DokumentationRegelStrecke
            DokumentationMotor
            DokumentationGetriebe
            DokumentationLast
        End Enum

        ''' <summary>
        ''' Produces point 0 first, with application-level values, and then one block for each entry
        ''' of Ergebnisse.Messuhren in collection order. The heading uses the current _nummernFolge,
        ''' which this method advances only at its very end.
        ''' </summary>
        Private Sub PrintMessuhren()

            ' Fange neue Messuhr-Nummerierung an
            _ergebnisNummernfolge = 1

            ' Überschrift
            Dim text As New C1.C1Preview.RenderText()
            text.Text = String.Concat(_nummernFolge, ". ", gApp.Language.Text("Einstellungen_Messuhren"))
            With text.Style
                .Font = New Font("Arial", 12, FontStyle.Bold)
                .TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            Body.Children.Add(GetStandardUeberschrift(text))

            Dim table As C1.C1Preview.RenderTable

            ' Rows are counted by hand: each FillMessuhr call writes at tableRowIndex and the
            ' caller increments before the next call. The point-0 table therefore gets data rows 1
            ' to 5, or 1 to 6 when the rack-and-pinion force row is added.
            Dim tableRowIndex As Int32 = 1

            ' Erstelle einen neuen Bereich, der später die Tabelle und das Bild enthalten wird. Dieser Bereich ist besonders wichtig, wenn der
            ' Druckbereich zu schmal ist, sodass bei Bedarf die Tabelle oder das Bild nach unten verschoben werden kann.
            Dim area As New C1.C1Preview.RenderArea()
            'Menü - Messuhren - Staub o
            text = New C1.C1Preview.RenderText()
            ' Point 0 builds its heading with a fixed "{label} 0: {place}" format, while the loop
            ' below asks each Messuhr for its own MessungsPlatz text.
            text.Text = String.Format("{0} 0: {1}", gApp.Language.Text(Sprachcodes.norrovio_Messuhr.ToString()), gApp.Language.Text(_kalkulationsKern.Ergebnisse.Messuhr0.UhrPlatzSprachcode))
            With text.Style
                .Font = New Font("Arial", 10, FontStyle.Bold)
                .TextColor = NORROVIOColors.FensaniaHellGruen
            End With
            ' Füge die Überschrift dem Bereich hinzu. Diese Überschrift ist besonders wichtig, wenn der Druckbereich zu schmal ist, sodass
            ' beim Bild eine horizontale Bildlaufleiste erscheint, um sicherzustellen, dass das Bild vollständig angezeigt werden kann.
            area.Children.Add(GetStandardUeberschrift(text))

            'Menü - Messuhren - Staub 1
            area.Children.Add(GetRegelstreckeMessuhr0Image())

            table = GetNewTable(NORROVIOColors.FensaniaHellGruen)

            With table
                ' Fügt der Tabelle die beiden Zellen hinzu
                .Cells(tableRowIndex, 0).Text = gApp.Language.Text("Regelstrecke_Applikation")
                .Cells(tableRowIndex, 1).Text = gApp.Language.Text(Sprachcodes.norrovio_AppShort.ToString())
                .Cells(tableRowIndex, 2).Text = _norrovioApps.AppType.GetBezeichnung()
            End With
            tableRowIndex += 1

            ' Time and count have fixed measures; the empty last argument is passed the same way
            ' for every row in this method.
            FillMessuhr(table, tableRowIndex, _kalkulationsKern.Ergebnisse.Messuhr0.Tcyc, DriveControl.Einheiten.Maß.Zeit, "")
            tableRowIndex += 1
            FillMessuhr(table, tableRowIndex, _kalkulationsKern.Ergebnisse.Messuhr0.Nz, DriveControl.Einheiten.Maß.Anzahl, "")

            ' The manager is built from the app's default motion type, so speed and acceleration
            ' rows get a measure chosen from that type rather than a fixed one.
            Dim bewegungstypManager As New BewegungstypManager(_norrovioApps.CurrentAppDefaults.Bewegungstyp)
            tableRowIndex += 1
            FillMessuhr(table, tableRowIndex, _kalkulationsKern.Ergebnisse.Messuhr0.Vmax, bewegungstypManager.GetMaßIDGeschwindigkeit(), "")
            tableRowIndex += 1
            FillMessuhr(table, tableRowIndex, _kalkulationsKern.Ergebnisse.Messuhr0.Amax, bewegungstypManager.GetMaßIDBeschleunigung(), "")

            If _norrovioApps.AppType = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.RitzelZahnstange Then
                Dim messung As Messung
                tableRowIndex += 1
                ' The extra force row converts torque at the pinion to force at its pitch radius,
                ' F = Tmax / (d0 / 2) = 2 * Tmax / d0. For example, Tmax = 50 and d0 = 0.1 give
                ' 1000, in whatever units those two values carry. Tmax comes from Messuhren(1),
                ' not from point 0.
                messung = Messuhr0.GetRitzelMessuhr0d0(2 * _kalkulationsKern.Ergebnisse.Messuhren(1).Tmax.Wert / _kalkulationsKern.Regelstrecke.AppLast.RitzelZahnstanged0)
                FillMessuhr(table, tableRowIndex, messung, DriveControl.Einheiten.Maß.Kraft, "")
            End If

            DefiniereInnenabstandUndGridLines(table)

            area.Children.Add(table)

            ' SplitIfNeeded lets the area break across pages only when heading, image and table
            ' together do not fit.
            area.SplitVertBehavior = C1.C1Preview.SplitBehaviorEnum.SplitIfNeeded

            Body.Children.Add(area)


            ' Each iteration makes a fresh area, heading, diagram and table, so a point's block
            ' never shares a table with another point.
            For Each messuhr As Messuhr In _kalkulationsKern.Ergebnisse.Messuhren

                ' Point 0 counts as 1, so the loop's points are numbered 2, 3 and so on in
                ' collection order.
                _ergebnisNummernfolge += 1

                ' Erstelle einen neuen Bereich, der später die Tabelle und das Bild enthalten wird. Dieser Bereich ist besonders wichtig, wenn der
                ' Druckbereich zu schmal ist, sodass bei Bedarf die Tabelle oder das Bild nach unten verschoben werden kann.
                area = New C1.C1Preview.RenderArea()



                'Menü - Messuhren - Staub o
                text = New C1.C1Preview.RenderText()
                text.Text = messuhr.MessungsPlatz(gApp.Language.Text(Sprachcodes.norrovio_Messuhr.ToString), gApp.Language.Text(messuhr.UhrPlatzSprachcode))
                With text.Style
                    .Font = New Font("Arial", 10, FontStyle.Bold)
                    .TextColor = NORROVIOColors.FensaniaHellGruen
                End With
                ' Füge die Überschrift dem Bereich hinzu. Diese Überschrift ist besonders wichtig, wenn der Druckbereich zu schmal ist, sodass
                ' beim Bild eine horizontale Bildlaufleiste erscheint, um sicherzustellen, dass das Bild vollständig angezeigt werden kann.
                area.Children.Add(GetStandardUeberschrift(text))

                'Menü - Messuhren - Staub 1
                area.Children.Add(GetRegelstreckeMessuhrImage(messuhr.MessuhrIndex))

                table = GetNewTable(NORROVIOColors.FensaniaHellGruen)

                ' Each measuring point's table fills its rows from 1, below its header row.
                tableRowIndex = 1
                ' Each point always fills ten rows, 1 to 10, in the fixed order J, I, Nmax, Nm,
                ' Tmax, Tm1, Tm2, Pmax, Pm1, Lambda.
                FillMessuhr(table, tableRowIndex, messuhr.J, DriveControl.Einheiten.Maß.Trägheit, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.I, DriveControl.Einheiten.Maß.Undefiniert, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.Nmax, DriveControl.Einheiten.Maß.Drehzahl, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.Nm, DriveControl.Einheiten.Maß.Drehzahl, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.Tmax, DriveControl.Einheiten.Maß.Drehmoment, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.Tm1, DriveControl.Einheiten.Maß.Drehmoment, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.Tm2, DriveControl.Einheiten.Maß.Drehmoment, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.Pmax, DriveControl.Einheiten.Maß.Leistung, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.Pm1, DriveControl.Einheiten.Maß.Leistung, "")
                tableRowIndex += 1
                FillMessuhr(table, tableRowIndex, messuhr.Lambda, DriveControl.Einheiten.Maß.Undefiniert, "")

                DefiniereInnenabstandUndGridLines(table)

                area.Children.Add(table)

                area.SplitVertBehavior = C1.C1Preview.SplitBehaviorEnum.SplitIfNeeded

                Body.Children.Add(area)
            Next


            ' After the loop, area refers to the last area added: the last measuring point, or
            ' point 0 when Messuhren is empty. The page break therefore follows the whole chapter.
            area.BreakAfter = C1.C1Preview.BreakEnum.Page

            _nummernFolge += 1
        End Sub



        ''' <summary>
        ''' Adds a numbered chapter listing warnings and errors, then an unnumbered heading with the
        ''' general notes paragraph.
        ''' </summary>
        Private Sub PrintAllgemeinerHinweis()

            ' Erstelle einen neuen Bereich, der später die Tabelle und das Bild enthalten wird. Dieser Bereich ist besonders wichtig, wenn der
            ' Druckbereich zu schmal ist, sodass bei Bedarf die Tabelle oder das Bild nach unten verschoben werden kann.
            Dim area As New C1.C1Preview.RenderArea()

            ' Erstelle einen neuen Text, der als Überschrift verwendet werden soll.
            Dim text As New C1.C1Preview.RenderText()
            text.Text = String.Concat(_nummernFolge, ". ", gApp.Language.Text("NORROVIO_Druck_64Warnmeldungen"))
            ' The counter is advanced right after the number is read, so the second heading below
            ' is not affected by it.
            _nummernFolge += 1
            With text.Style
                .Font = New Font("Arial", 12, FontStyle.Bold)
            End With
            ' Füge die Überschrift dem Bereich hinzu. Diese Überschrift ist besonders wichtig, wenn der Druckbereich zu schmal ist, sodass
            ' beim Bild eine horizontale Bildlaufleiste erscheint, um sicherzustellen, dass das Bild vollständig angezeigt werden kann.
            area.Children.Add(GetStandardUeberschrift(text))

            ' All returns True for an empty collection, so both no messages and only Info messages
            ' produce the "none" text instead of a table.
            If _meldungen.All(Function(m) m.Typ = Meldungsytyp.Info) Then
                Dim textRender As New C1.C1Preview.RenderText(String.Concat(vbNewLine, gApp.Language.Text("Einstellungen_Keine")))
                area.Children.Add(textRender)
            Else

                Dim table As C1.C1Preview.RenderTable

                table = GetNewTable(NORROVIOColors.FensaniaGruen)

                ' Einrückung im oberen Bereich, damit bei Über- bzw. Unterschrift genügend Platz ist
                With table
                    .Style.Padding.Top = 4
                    ' Untergrenze der Spaltenbreite
                    .Cols(0).Width = 10
                    ' Row 0 is filled with bold column titles; message rows start at 1.
                    .Cols(1).Width = 40
                    .Cols(2).Width = 130

                    ' Zentrierung von erster und 2. Spalte
                    .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
                    .Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center

                    Dim cell As C1.C1Preview.TableCell

                    cell = .Cells(0, 0)
                    cell.Text = gApp.Language.Text("NORROVIO_Druck_Nr")
                    cell.Style.Font = New Font("Arial", 10, FontStyle.Bold)

                    cell = .Cells(0, 1)
                    cell.Text = gApp.Language.Text("NORROVIO_Druck_Art")
                    cell.Style.Font = New Font("Arial", 10, FontStyle.Bold)

                    cell = .Cells(0, 2)
                    cell.Text = gApp.Language.Text("NORROVIO_Beschreibung")
                    cell.Style.Font = New Font("Arial", 10, FontStyle.Bold)

                    Dim rowIndex As Integer = 1
                    ' rowIndex advances only for printed rows, so skipped Info entries leave no
                    ' gaps. For example, Info, Warnung, Fehler give rows 1 and 2, numbered 1 and
                    ' 2.
                    For Each meldung As RS.Meldungen.Meldung In _meldungen

                        Select Case meldung.Typ

                            Case Meldungsytyp.Info  ' do nothing

                            Case Else
                                .Cells(rowIndex, 0).Text = rowIndex.ToString()
                                Select Case meldung.Typ
                                    Case Meldungsytyp.Warnung : .Cells(rowIndex, 1).Text = gApp.Language.Text("NORROVIO_Druck_Warnung")
                                    Case Meldungsytyp.Fehler : .Cells(rowIndex, 1).Text = gApp.Language.Text("NORROVIO_Druck_Fehler")
                                    ' Any type other than Info, Warnung or Fehler throws here and
                                    ' aborts building the document.
                                    Case Else : Throw New PELNOVAN.Tools.UnhandledEnumValueException(meldung.Typ)
                                End Select
                                .Cells(rowIndex, 2).Text = meldung.GetMeldungsText(gApp.Language)
                                rowIndex += 1

                        End Select
                    Next

                    ' Called once, after the last message row has been written.
                    DefiniereInnenabstandUndGridLines(table)
                End With

                area.Children.Add(table)
            End If

            area.SplitVertBehavior = C1.C1Preview.SplitBehaviorEnum.SplitIfNeeded

            Body.Children.Add(area)

            ' Zweite Tabelle
            text = New C1.C1Preview.RenderText()
            text.Text = gApp.Language.Text("NORROVIO_Druck_1AllgHinweise")
            With text.Style
                .Font = New Font("Arial", 12, FontStyle.Bold)
            End With

            ' The counter advances even though this heading shows no number. The next chapter is
            ' therefore numbered two above the messages chapter, for example 4 when the messages
            ' chapter was 2.
            _nummernFolge += 1

            Body.Children.Add(GetStandardUeberschrift(text))

            Dim paragraph As New C1.C1Preview.RenderParagraph
            With paragraph
                ' With splitting disabled in both directions, the paragraph is moved whole to the
                ' next page when it does not fit.
                .SplitHorzBehavior = C1.C1Preview.SplitBehaviorEnum.Never
                .SplitVertBehavior = C1.C1Preview.SplitBehaviorEnum.Never
                ' The two leading line breaks add space below the heading; the two note texts are
                ' joined with a single space.
                Dim paragraphText As New C1.C1Preview.ParagraphText(String.Concat(vbNewLine, vbNewLine, gApp.Language.Text("norrovio_DokuHinweis"), " ", gApp.Language.Text("norrovio_DokuHinweis2")))
                .Content.Add(paragraphText)
            End With

            Body.Children.Add(paragraph)

        End Sub

        ''' <summary>
        ''' Gearbox resource names follow "Serie_&lt;series&gt;" plus a suffix, so a series S yields
        ''' "Serie_S_aktiviert", "Serie_S_deaktiviert" or "Serie_S_Ergebnis". A matching resource
        ''' must exist under exactly that name.
        ''' </summary>
        Private Function GetGetriebeImageText(ByVal getriebeTeil As String) As String
            Return String.Format("Serie_{0}", getriebeTeil)
        End Function

        Private Function GetGetriebeAktiviertImageText() As String
            Return String.Format("{0}_aktiviert", GetGetriebeImageText(_regelstrecke.Getriebe.GetriebeBaureihe.Serie))
        End Function

        Private Function GetGetriebeDeaktiviertImageText() As String
            Return String.Format("{0}_deaktiviert", GetGetriebeImageText(_regelstrecke.Getriebe.GetriebeBaureihe.Serie))
        End Function

        Private Function GetGetriebeErgebnisImageText() As String
            Return String.Format("{0}_Ergebnis", GetGetriebeImageText(_regelstrecke.Getriebe.GetriebeBaureihe.Serie))
        End Function


        ''' <summary>
        ''' Application resource names use the enum member name of AppType, so renaming an enum
        ''' member changes the resource that is looked up.
        ''' </summary>
        Private Function GetApplikationAktiviertImageText() As String
            Return String.Format("{0}_aktiviert", GetApplikationImageText(_norrovioApps.AppType.ToString()))
        End Function

        Private Function GetApplikationDeaktiviertImageText() As String
            Return String.Format("{0}_deaktiviert", GetApplikationImageText(_norrovioApps.AppType.ToString()))
        End Function

        Private Function GetApplikationErgebnisImageText() As String
            Return String.Format("{0}_Ergebnis", GetApplikationImageText(_norrovioApps.AppType.ToString()))
        End Function

        ''' <summary>
        ''' For example, an app type named T gives "App_T", and the callers append "_aktiviert",
        ''' "_deaktiviert" or "_Ergebnis".
        ''' </summary>
        Private Function GetApplikationImageText(ByVal applikation As String) As String
            Return String.Format("App_{0}", applikation)
        End Function

        ''' <summary>
        ''' Coupling resource names carry no prefix: they are the coupling's Typ text plus
        ''' "_aktiviert" or "_deaktiviert".
        ''' </summary>
        Private Function GetVerbindungsElementMotorGetriebeDeaktiviertImageText() As String
            Return String.Format("{0}_deaktiviert", _regelstrecke.VerbindungsElementMotorGetriebe.Typ)
        End Function

        Private Function GetVerbindungsElementMotorGetriebeAktiviertImageText() As String
            Return String.Format("{0}_aktiviert", _regelstrecke.VerbindungsElementMotorGetriebe.Typ)
        End Function

        Private Function GetVerbindungsElementGetriebeLastDeaktiviertImageText() As String
            Return String.Format("{0}_deaktiviert", _regelstrecke.VerbindungsElementGetriebeLast.Typ)
        End Function

        Private Function GetVerbindungsElementGetriebeLastAktiviertImageText() As String
            Return String.Format("{0}_aktiviert", _regelstrecke.VerbindungsElementGetriebeLast.Typ)
        End Function

        ''' <summary>
        ''' ResourceManager.GetObject returns Nothing for an unknown name, which becomes a Nothing
        ''' bitmap. A resource that is not a Bitmap makes CType throw InvalidCastException.
        ''' </summary>
        Private Function GetResourceImage(ByVal text As String) As Bitmap
            Return CType(My.Resources.Res_Dokumentation.ResourceManager.GetObject(text), Bitmap)
        End Function

        ''' <summary>
        ''' Point 0 gets the diagram with every part in its default image and only the point-0
        ''' marker visible.
        ''' </summary>
        Private Function GetRegelstreckeMessuhr0Image() As C1.C1Preview.RenderImage
            Return GetRegelstreckeImage(messuhr0ImageVisible:=True)
        End Function

        ''' <summary>
        ''' Maps the five measuring points to marker flags 1 to 5; flag 0 is reserved for point 0
        ''' above.
        ''' </summary>
        Private Function GetRegelstreckeMessuhrImage(messpunkt As Messpunkt) As C1.C1Preview.RenderImage
            Select Case messpunkt
                Case Messpunkt.VorDerLast : Return GetRegelstreckeImage(messuhr1ImageVisible:=True)
                Case Messpunkt.GetriebeAbtrieb : Return GetRegelstreckeImage(messuhr2ImageVisible:=True)
                Case Messpunkt.GetriebeAntrieb : Return GetRegelstreckeImage(messuhr3ImageVisible:=True)
                Case Messpunkt.MotorWelle : Return GetRegelstreckeImage(messuhr4ImageVisible:=True)
                Case Messpunkt.NachDemMotor : Return GetRegelstreckeImage(messuhr5ImageVisible:=True)
                Case Else : Throw New PELNOVAN.Tools.UnhandledEnumValueException(messpunkt)
            End Select
        End Function

        ''' <summary>
        ''' ergebnisAnsicht chooses the result variant over the activated variant; the gearbox and
        ''' load builders below make the same choice.
        ''' </summary>
        Private Function GetMotorAktivImage(Optional ByVal ergebnisAnsicht As Boolean = False) As C1.C1Preview.RenderImage
            Dim image As Image
            If ergebnisAnsicht Then
                image = GetResourceImage(MotorErgebnisImageText)
            Else
                image = GetResourceImage(MotorAktiviertImageText)
            End If
            Return GetRegelstreckeImage(motorImage:=image)
        End Function

        Private Function GetVerbindungsElementMotorGetriebeAktivImage() As C1.C1Preview.RenderImage
            Return GetRegelstreckeImage(verbindungsElementMotorGetriebeImage:=GetResourceImage(GetVerbindungsElementMotorGetriebeAktiviertImageText()))
        End Function

        Private Function GetVerbindungsElementGetriebeLastAktivImage() As C1.C1Preview.RenderImage
            Return GetRegelstreckeImage(verbindungsElementGetriebeLastImage:=GetResourceImage(GetVerbindungsElementGetriebeLastAktiviertImageText()))
        End Function

        Private Function GetLastAktivImage(Optional ByVal ergebnisAnsicht As Boolean = False) As C1.C1Preview.RenderImage
            Dim image As Image
            If ergebnisAnsicht Then
                image = GetResourceImage(GetApplikationErgebnisImageText())
            Else
                image = GetResourceImage(GetApplikationAktiviertImageText())
            End If
            Return GetRegelstreckeImage(lastImage:=image)
        End Function

        ''' <summary>
        ''' Without a gearbox the image stays Nothing. GetRegelstreckeImage then sets no gearbox
        ''' image, because its fallback also checks Getriebe.
        ''' </summary>
        Private Function GetGetriebeAktivImage(Optional ByVal ergebnisAnsicht As Boolean = False) As C1.C1Preview.RenderImage
            Dim image As Image = Nothing
            If _regelstrecke.Getriebe IsNot Nothing Then
                If ergebnisAnsicht Then
                    image = GetResourceImage(GetGetriebeErgebnisImageText())
                Else
                    image = GetResourceImage(GetGetriebeAktiviertImageText())
                End If
            End If
            Return GetRegelstreckeImage(getriebeImage:=image)
        End Function

        ''' <summary>
        ''' Returns the image unchanged when it is Nothing or strictly smaller than the bounds in
        ''' both directions. Otherwise it is scaled through ImageMagick. For example, with bounds
        ''' 113 x 94 a 100 x 90 image passes through, while 113 x 50 is scaled because the
        ''' comparison is strict.
        ''' </summary>
        Private Function GetScaledImage(image As Image, width As Int32, height As Int32) As Image
            If image Is Nothing Then Return image
            If image.Width < width AndAlso image.Height < height Then Return image

            Using magickImage As ImageMagick.MagickImage = image.ToMagickImage()

                ' CUInt throws OverflowException for negative bounds; the only caller here passes
                ' 113 and 94.
                magickImage.Scale(CUInt(width), CUInt(height))

                ' ToBitmap creates a separate bitmap, so disposing the Magick image at the end of
                ' Using does not affect the returned image.
                Return magickImage.ToBitmap()
            End Using
        End Function

        ''' <summary>
        ''' Stellt die Regelstrecke als Bild dar
        ''' </summary>
        ''' <param name="motorImage">Ist das Bild für den Motor</param>
        ''' <param name="getriebeImage">Ist das Bild für das Getriebe. Beim Null-Wert wird ein Bild für ein nicht vorhandenes Getriebe geliefert</param>
        ''' <param name="lastImage">Ist das Bild für die Last</param>
        ''' <param name="verbindungsElementMotorGetriebeImage">Ist das Bild für das Verbindungselement zwischen Motor und Getriebe</param>
        ''' <param name="verbindungsElementGetriebeLastImage">Ist das Bild für das Verbindungselement zwischen Getriebe und Last</param>
        ''' <param name="messuhr0ImageVisible">Signalisiert, ob die Messuhr 1 sichtbar sein soll</param>
        ''' <param name="messuhr1ImageVisible">Signalisiert, ob die Messuhr 2 sichtbar sein soll</param>
        ''' <param name="messuhr2ImageVisible">Signalisiert, ob die Messuhr 3 sichtbar sein soll</param>
        ''' <param name="messuhr3ImageVisible">Signalisiert, ob die Messuhr 4 sichtbar sein soll</param>
        ''' <param name="messuhr4ImageVisible">Signalisiert, ob die Messuhr 5 sichtbar sein soll</param>
        ''' <param name="messuhr5ImageVisible">Signalisiert, ob die Messuhr 6 sichtbar sein soll</param>
        ''' <returns>Das Bild für die Regelstrecke</returns>
        Private Function GetRegelstreckeImage(Optional ByVal motorImage As Image = Nothing, Optional ByVal getriebeImage As Image = Nothing, Optional ByVal lastImage As Image = Nothing, Optional ByVal verbindungsElementMotorGetriebeImage As Image = Nothing, Optional ByVal verbindungsElementGetriebeLastImage As Image = Nothing, Optional ByVal messuhr0ImageVisible As Boolean = False, Optional ByVal messuhr1ImageVisible As Boolean = False, Optional ByVal messuhr2ImageVisible As Boolean = False, Optional ByVal messuhr3ImageVisible As Boolean = False, Optional ByVal messuhr4ImageVisible As Boolean = False, Optional ByVal messuhr5ImageVisible As Boolean = False) As C1.C1Preview.RenderImage
            ' Every diagram is assembled from scratch: parts passed in are shown as given, and
            ' parts not passed in fall back to their deactivated resource image.
            Dim h As New RegelstreckenImageHelper()
            ' The motor has no deactivated fallback here; when motorImage is Nothing, the helper's
            ' own MotorImage value is left untouched.
            If motorImage IsNot Nothing Then
                h.MotorImage = motorImage
            End If
            If getriebeImage Is Nothing Then
                ' The deactivated gearbox is loaded only when the drive train has a gearbox;
                ' otherwise GetriebeImage is not assigned here.
                If _regelstrecke.Getriebe IsNot Nothing Then
                    h.GetriebeImage = GetResourceImage(GetGetriebeDeaktiviertImageText())
                End If
            Else
                h.GetriebeImage = getriebeImage
            End If


            ' Only the gearbox image, whether passed in or the deactivated fallback, is bounded to
            ' 113 x 94 before rendering; the other parts keep their resource size.
            h.GetriebeImage = GetScaledImage(h.GetriebeImage, 113, 94)
            If lastImage Is Nothing Then
                h.LastImage = GetResourceImage(GetApplikationDeaktiviertImageText())
            Else
                h.LastImage = lastImage
            End If
            If verbindungsElementMotorGetriebeImage Is Nothing Then
                h.VerbindungsElementMotorGetriebeImage = GetResourceImage(GetVerbindungsElementMotorGetriebeDeaktiviertImageText())
            Else
                h.VerbindungsElementMotorGetriebeImage = verbindungsElementMotorGetriebeImage
            End If
            If verbindungsElementGetriebeLastImage Is Nothing Then
                h.VerbindungsElementGetriebeLastImage = GetResourceImage(GetVerbindungsElementGetriebeLastDeaktiviertImageText())
            Else
                h.VerbindungsElementGetriebeLastImage = verbindungsElementGetriebeLastImage
            End If
            ' Callers in this file set at most one flag, so a diagram shows either no marker or
            ' exactly one highlighted measuring point.
            h.Messuhr0ImageVisible = messuhr0ImageVisible
            h.Messuhr1ImageVisible = messuhr1ImageVisible
            h.Messuhr2ImageVisible = messuhr2ImageVisible
            h.Messuhr3ImageVisible = messuhr3ImageVisible
            h.Messuhr4ImageVisible = messuhr4ImageVisible
            h.Messuhr5ImageVisible = messuhr5ImageVisible
            ' The composed bitmap comes from the helper, which also receives _ausloeserControl.
            Dim regelStreckenImage As New C1.C1Preview.RenderImage(h.GetRegelstreckenImage(_ausloeserControl))
            ' Setze das Bild relativ vom linken Rand um 0,4 cm entfernt
            regelStreckenImage.Style.Spacing.Bottom = 0.2F * 10
            ' These spacing values are the stated centimetre offsets multiplied by 10, giving 2
            ' below and 4 to the left.
            regelStreckenImage.Style.Spacing.Left = 0.4F * 10
            Return regelStreckenImage
        End Function

        Private Function GetRadBenennung() As String
            ' Swaps the untranslated language code inside the wheel name for its text in the
            ' current language. The rest of the name is kept as it is; without a wheel it is Nothing.
            Return _regelstrecke.AppLast.RadKalkulation?.Rad?.Benennung.Replace(Sprachcodes.Zubehoer_Rad.ToString(), gApp.Language.Text(Sprachcodes.Zubehoer_Rad.ToString()))
        End Function

        ''' <summary>
        ''' _motorUi is disposed only on the explicit disposing path, before the base document
        ''' releases its own resources.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                _motorUi?.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>
    ''' Holds the four texts of one printed entry: a language code for the label, a symbol, a value
    ''' and a unit.
    ''' </summary>
    Public Class DruckElement
        Public Property BezeichnungsSprachcode As String
            Set(Value As String)
                _BezeichnungsSprachcode = Value
            End Set
            Get
                Return _BezeichnungsSprachcode
            End Get
        End Property
        Public Property Zeichen As String
            Set(Value As String)
                _Zeichen = Value
            End Set
            Get
                Return _Zeichen
            End Get
        End Property
        Public Property Wert As String
            Set(Value As String)
                _Wert = Value
            End Set
            Get
                Return _Wert
            End Get
        End Property
        Public Property Einheit As String
            Set(Value As String)
                _Einheit = Value
            End Set
            Get
                Return _Einheit
            End Get
        End Property
        Private _BezeichnungsSprachcode As String
        Private _Zeichen As String
        Private _Wert As String
        Private _Einheit As String

        Public Sub New(ByVal bezeichnungsSprachcode As String, ByVal zeichen As String, ByVal wert As String, ByVal einheit As String)
            Me.BezeichnungsSprachcode = bezeichnungsSprachcode
            Me.Zeichen = zeichen
            Me.Wert = wert
            ' A unit of "-" means no unit, so Einheit stays Nothing. For example, "mm" is stored,
            ' while "-" leaves the property unset.
            If einheit <> "-" Then Me.Einheit = einheit
        End Sub
    End Class

End Namespace
