' Builds the motor chapter and the motion-data part of the load chapter of a C1 print document,
' adding render objects to Body in the order they should print. PrintMotor assembles one
' RenderArea with a heading, a three-column table of labels, symbols and values, and the
' characteristic-map charts, and may add a geometry sketch page after it. PrintMessuhr0Image adds
' a landscape heading and passes the dial-gauge graphic to PrintKomplexeLastImage. The methods
' share _nummernFolge as the running chapter number, which is read for headings and raised after
' each chapter, and _druckType, which chooses between a standalone document without numbers and a
' numbered chapter of the full report.
Imports System.Drawing
Imports System.Drawing.Text
Imports C1.C1Preview
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Lasten.Lastgehäuse
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Lasten
Imports NORROVIO.DriveControl.Vario
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Color
Imports NORROVIO.UI.Motor.EigeneMotoren
Imports NORROVIO.DriveControl.Lasten.Kontrollprogramm
Imports NORROVIO.DriveControl.Mechanische_Komponenten.Getriebe
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.DriveControl.Connex
Imports NORROVIO.DriveControl.Extensions

Namespace UI.Drucken



    Partial Public Class DokumentationRegelstrecke
        Inherits C1PrintDocument

#Region "Member"


#End Region

#Region "Methoden"

#Region "Allgemein"
        ''' <summary>
        ''' Puts the heading into a one-cell table whose cell gets top and left grid lines and 3
        ''' units of spacing above. The passed RenderText is changed in place: a leading space is
        ''' prepended, so passing the same object twice would prepend two spaces.
        ''' </summary>
        Private Function GetStandardUeberschrift(text As RenderText) As RenderTable
            Dim tabelle As New RenderTable
            text.Text = " " & text.Text
            tabelle.Cells(0, 0).RenderObject = text
            tabelle.Cells(0, 0).Style.GridLines.Top = LineDef.Default
            tabelle.Cells(0, 0).Style.GridLines.Left = LineDef.Default
            tabelle.Style.Spacing.Top = 3
            Return tabelle
        End Function

#End Region

#Region "Messuhr"

#End Region

#Region "Motor"
        Private Sub PrintMotor()
            Dim section As New RenderArea
            Dim p As RenderParagraph
            Dim image As RenderImage
            ' True only when a motor exists, is a servo motor and is designed by characteristic
            ' curve. It adds the winding-temperature row in all three columns, so the three checks
            ' below must stay identical or the rows shift out of line.
            Dim keineKennlinieSchleppbetriebServo As Boolean = (_regelstrecke.Motor IsNot Nothing AndAlso _regelstrecke.Motor.Motortyp = Motortyp.Servomotor AndAlso _regelstrecke.Motor.Motorauslegung = Motorauslegung.Kennlinienauslegung)

            Dim text As New RenderText
            With text
                ' The standalone motor document gets a fixed title, while the report chapter is
                ' numbered from _nummernFolge; with _nummernFolge = 3 the heading reads "3. "
                ' followed by the translated motor text.
                If Me._druckType = DruckType.DokumentationMotor Then
                    .Text = gApp.Language.Text("NORROVIO_Druck_DokuMotorTitel")
                Else
                    .Text = _nummernFolge & ". " & gApp.Language.Text("Regelstrecke_Motor")
                End If

                .Style.Font = New Font("Arial", 12, FontStyle.Bold)
            End With
            section.Children.Add(GetStandardUeberschrift(text))
            section.Children.Add(GetMotorAktivImage(False))
            text = New RenderText()
            text.Text = gApp.Language.Text("NORROVIO_Druck_Motordaten")
            With text
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .Style.Padding.Top = 3
            End With
            section.Children.Add(text)

            ' Column 0 holds the row labels; row 0 of each column is a bold header.
            Dim tabelle As RenderTable = GetNewTable(NORROVIOColors.FensaniaGruen)
            With tabelle
                Dim i As Integer
                Dim cell As TableCell = .Cells(0, 0)
                cell.Text = gApp.Language.Text("NORROVIO_Druck_Name")
                cell.Style.Font = New Font("Arial", 10, FontStyle.Bold)

                ' Each column restarts i at 0 and walks the same sequence of Increment calls, so
                ' rows match only by position. Changing a row in one column means changing it at
                ' the same place in the other two. There are 13 base rows, one more for the
                ' temperature row and 11 more for the standalone motor document.
                i = 0
                .Cells(Increment(i), 0).Text = gApp.Language.Text("Regelstrecke_MotorHersteller")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("Regelstrecke_Baureihe")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("norrovio_lblGrundtyp")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("Regelstrecke_MotorSpezialtyp")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("Maß_Spannung")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_Spitzendrehmoment")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_Stillstandsdrehmoment")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_MaximaleDrehzahl")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Getriebe_T2N")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("norrovio_lblNenndrehzahl")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("Maß_Leistung")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("norrovio_lblMassentraegheit")
                .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_Motorgewicht")
                If keineKennlinieSchleppbetriebServo Then
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("Maß_MaxWicklungstemperaturdifferenz")
                End If
                If Me._druckType = DruckType.DokumentationMotor Then
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_Motorwellendurchmesser")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_MotorwellenlängeAnschraubflaeche")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_ReineMotorwellenlaenge")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("norrovio_lblZentrierdurchmesser")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("norrovio_lblZentrierbundlaenge")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("norrovio_lblZentrierbundansatz")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_ArtMotorMontage")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("mot_Gewindegroesse")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_Motorlaenge")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("NORROVIO_Druck_DurchmesserBzwKantenmass")
                    .Cells(Increment(i), 0).Text = gApp.Language.Text("mot_DLochkreis")
                End If

                'Zeichen
                .Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left
                cell = .Cells(0, 1)
                cell.Text = gApp.Language.Text("NORROVIO_Druck_Zeichen")
                cell.Style.Font = New Font("Arial", 10, FontStyle.Bold)

                i = 0
                .Cells(Increment(i), 1).Text = "HST"
                .Cells(Increment(i), 1).Text = "BR"
                .Cells(Increment(i), 1).Text = "GT"
                .Cells(Increment(i), 1).Text = "ST"
                .Cells(Increment(i), 1).Text = "U"
                ' Symbols with a subscript, such as T with "max", are built as RenderParagraph
                ' with a subscript run, because a plain cell Text carries a single style.
                p = New RenderParagraph()
                With p.Content
                    .AddText("T")
                    .AddText("max", TextPositionEnum.Subscript)
                End With
                .Cells(Increment(i), 1).RenderObject = p
                p = New RenderParagraph()
                With p.Content
                    .AddText("T")
                    .AddText("0", TextPositionEnum.Subscript)
                End With
                .Cells(Increment(i), 1).RenderObject = p
                p = New RenderParagraph()
                With p.Content
                    .AddText("n")
                    .AddText("max", TextPositionEnum.Subscript)
                End With
                .Cells(Increment(i), 1).RenderObject = p
                p = New RenderParagraph()
                With p.Content
                    .AddText("T")
                    .AddText("N", TextPositionEnum.Subscript)
                End With
                .Cells(Increment(i), 1).RenderObject = p
                p = New RenderParagraph()
                With p.Content
                    .AddText("n")
                    .AddText("N", TextPositionEnum.Subscript)
                End With
                .Cells(Increment(i), 1).RenderObject = p
                .Cells(Increment(i), 1).Text = "P"
                .Cells(Increment(i), 1).Text = "J"
                .Cells(Increment(i), 1).Text = "m"
                If keineKennlinieSchleppbetriebServo Then
                    .Cells(Increment(i), 1).Text = "dT"
                End If

                ' These 11 symbols belong to the 11 geometry labels above and appear only in the
                ' standalone motor document.
                If Me._druckType = DruckType.DokumentationMotor Then
                    p = New RenderParagraph()
                    p.Content.AddText("D60")
                    .Cells(Increment(i), 1).RenderObject = p
                    .Cells(Increment(i), 1).Text = "L60"
                    .Cells(Increment(i), 1).Text = "L62"
                    p = New RenderParagraph()
                    p.Content.AddText("D61")
                    .Cells(Increment(i), 1).RenderObject = p
                    .Cells(Increment(i), 1).Text = "L61"
                    .Cells(Increment(i), 1).Text = "L63"
                    .Cells(Increment(i), 1).Text = "Form"
                    .Cells(Increment(i), 1).Text = "G3/G67"
                    p = New RenderParagraph()
                    With p.Content
                        .AddText("L")
                        .AddText("M", TextPositionEnum.Subscript)
                    End With
                    .Cells(Increment(i), 1).RenderObject = p
                    p = New RenderParagraph()
                    With p.Content
                        .AddText("Q")
                        .AddText("M", TextPositionEnum.Subscript)
                    End With
                    .Cells(Increment(i), 1).RenderObject = p
                    p = New RenderParagraph()
                    p.Content.AddText("D65")
                    .Cells(Increment(i), 1).RenderObject = p

                End If

                'Wert
                .Cols(2).Style.TextAlignHorz = AlignHorzEnum.Left
                cell = .Cells(0, 2)
                cell.Text = gApp.Language.Text("NORROVIO_Druck_Wert")
                With cell.Style
                    .Font = New Font("Arial", 10, FontStyle.Bold)
                    .TextAlignHorz = AlignHorzEnum.Left
                End With


                ' Without a motor, the labels, the symbols and the value header are still printed,
                ' the value rows stay empty, and the table still gets its grid lines and is added.
                ' The later ?. checks then give Nothing, which If treats as False, so no page
                ' break follows and the text saying there is no curve-based design is printed.
                If _regelstrecke.Motor Is Nothing Then GoTo EndFunc

                ' Each raw number is wrapped as a technical value of its quantity and then
                ' converted to its display value, so the printed unit follows the display
                ' settings. The speeds are given revolutions per minute as their source unit.
                Dim max_Drehmoment = _regelstrecke.Motor.Max_Drehmoment.ToTechnischerWert(Maß.Drehmoment).ToAnzeigeWert
                Dim stillstandsdrehmoment = _regelstrecke.Motor.Stillstandsdrehmoment.ToTechnischerWert(Maß.Drehmoment).ToAnzeigeWert
                Dim nenndrehmoment = _regelstrecke.Motor.Nenndrehmoment.ToTechnischerWert(Maß.Drehmoment).ToAnzeigeWert

                Dim max_Drehzahl = _regelstrecke.Motor.Max_Drehzahl.ToTechnischerWert(Einheitensystem.Instance.DrehzahlUproMin, Maß.Drehzahl).ToAnzeigeWert
                Dim nenndrehzahl = _regelstrecke.Motor.Nenndrehzahl.ToTechnischerWert(Einheitensystem.Instance.DrehzahlUproMin, Maß.Drehzahl).ToAnzeigeWert

                Dim spannung = _regelstrecke.Motor.Spannung.ToTechnischerWert(Maß.Spannung).ToAnzeigeWert
                Dim leistung = _regelstrecke.Motor.Leistung.ToTechnischerWert(Maß.Leistung).ToAnzeigeWert
                Dim max_Wicklungstemperaturdifferenz = _regelstrecke.Motor.Max_Wicklungstemperaturdifferenz.ToTechnischerWert(Maß.Temperatur)
                ' The unit of the moment of inertia is taken from the definition of the motor
                ' table column "Massenträgheitsmoment", so the stored number is read in the unit
                ' that column declares before it is converted for display.
                Dim einheitenIdMM = Repositories.Current.TabellenspaltenRepository.GetMotorTabellenSpalte("Massenträgheitsmoment").EinheitenID
                Dim massenTraegheistmoment = _regelstrecke.Motor.Massenträgheitsmoment.ToTechnischerWert(Repositories.Current.EinheitRepository.GetEinheit(Maß.Trägheit, einheitenIdMM), Maß.Trägheit).ToAnzeigeWert
                Dim masse = _regelstrecke.Motor.Masse.ToTechnischerWert(Maß.Masse).ToAnzeigeWert

                ' The values are filled in the same row order as the labels: name fields, voltage,
                ' peak torque, standstill torque, maximum speed, rated torque, rated speed, power,
                ' inertia and mass.
                i = 0
                .Cells(Increment(i), 2).Text = _regelstrecke.Motor.Hersteller
                .Cells(Increment(i), 2).Text = _regelstrecke.Motor.Baureihe
                .Cells(Increment(i), 2).Text = _regelstrecke.Motor.GrundTyp
                .Cells(Increment(i), 2).Text = _regelstrecke.Motor.SpezialTyp
                ' The voltage cell is built from the raw voltage with a fixed " V " and the
                ' voltage type, not from the converted value above.
                .Cells(Increment(i), 2).Text = $"{_regelstrecke.Motor.Spannung} V {_regelstrecke.Motor.Spannungstyp}"
                .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(max_Drehmoment)
                .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(stillstandsdrehmoment)
                .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(max_Drehzahl)
                .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(nenndrehmoment)
                .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(nenndrehzahl)
                .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(leistung)
                .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(massenTraegheistmoment)
                .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(masse)

                ' Same condition as the label and symbol rows, so the temperature value lands
                ' beside its label.
                If keineKennlinieSchleppbetriebServo Then
                    .Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(max_Wicklungstemperaturdifferenz)
                End If

                If Me._druckType = DruckType.DokumentationMotor Then
                    ' The geometry values pair each raw property with its property name as a
                    ' string before conversion to display values. The assignments go through
                    ' tabelle explicitly because the inner With now refers to the motor.
                    With _regelstrecke.Motor
                        Dim durchmesser = CreateMotorTechnischerWert(.DMotorwelle, "DMotorwelle").ToAnzeigeWert
                        Dim wellenlaenge = CreateMotorTechnischerWert(.Motorwellenlänge, "Motorwellenlänge").ToAnzeigeWert
                        Dim nutzbareWellenlaenge = CreateMotorTechnischerWert(.NutzbareMotorwellenlänge, "NutzbareMotorwellenlänge").ToAnzeigeWert
                        Dim durchmesserZentrierbund = CreateMotorTechnischerWert(.DZentrierbund, "DZentrierbund").ToAnzeigeWert
                        Dim zentrierBundLaenge = CreateMotorTechnischerWert(.Zentrierbundlänge, "Zentrierbundlänge").ToAnzeigeWert
                        Dim zentrierbundansatz = CreateMotorTechnischerWert(.Zentrierbundansatz, "Zentrierbundansatz").ToAnzeigeWert
                        Dim motorLaenge = CreateMotorTechnischerWert(.Motorgehäuselänge, "Motorgehäuselänge").ToAnzeigeWert
                        Dim vierkantmaß = CreateMotorTechnischerWert(.DurchmesserVierkantmaß, "DurchmesserVierkantmaß").ToAnzeigeWert
                        Dim dLochkreis = CreateMotorTechnischerWert(.DLochkreis, "DLochkreis").ToAnzeigeWert
                        'Wert
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(durchmesser)
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(wellenlaenge)
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(nutzbareWellenlaenge)
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(durchmesserZentrierbund)
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(zentrierBundLaenge)
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(zentrierbundansatz)
                        ' The flange type and the thread text are plain strings and are printed
                        ' without number formatting.
                        tabelle.Cells(Increment(i), 2).Text = _regelstrecke.Motor.Flanschtyp
                        tabelle.Cells(Increment(i), 2).Text = _regelstrecke.Motor.GewindeMotormontageText
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(motorLaenge)
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(vierkantmaß)
                        tabelle.Cells(Increment(i), 2).Text = ZahlenformatManager.Instance.GetZahlMitEinheitFormatiert(dLochkreis)
                    End With
                End If

' The jump target sits inside the outer With block, so the no-motor path rejoins here and the
' table is still finished and added.
EndFunc:
            End With
            DefiniereInnenabstandUndGridLines(tabelle)
            ' With a curve-based design, the charts follow, so the page breaks after the table and
            ' the charts start on a new page.
            If _regelstrecke.Motor?.Motorauslegung = Motorauslegung.Kennlinienauslegung Then
                tabelle.BreakAfter = BreakEnum.Page
            End If
            section.Children.Add(tabelle)

            ' The rated characteristic map is added only for servo motors with a curve-based
            ' design; the maximum map is added for any curve-based design, and all other cases get
            ' a short note instead.
            If (_regelstrecke.Motor?.Motortyp = Motortyp.Servomotor AndAlso _regelstrecke.Motor?.Motorauslegung = Motorauslegung.Kennlinienauslegung) Then section.Children.Add(GetNennKennfeldRenderObject())
            If _regelstrecke.Motor?.Motorauslegung = Motorauslegung.Kennlinienauslegung Then
                section.Children.Add(GetMaximalKennfeldRenderObject())
            Else
                section.Children.Add(New RenderText(gApp.Language.Text("norrovio_Motor_KeineKennlinienAuslegung")))
            End If
            ' The area may split across pages, so a long table and its charts do not have to fit
            ' on one page.
            section.SplitVertBehavior = SplitBehaviorEnum.SplitIfNeeded
            Body.Children.Add(section)
            ' The chapter number is raised only after the section is in Body, so the next chapter
            ' prints the following number.
            _nummernFolge += 1

            ' The standalone motor document adds a sketch page with the geometry names, starting
            ' on a new page. In the report, section is the same object already added to Body, so
            ' the page break set afterwards still applies.
            If Me._druckType = DruckType.DokumentationMotor Then
                text = New RenderText()
                With text
                    .Text = gApp.Language.Text("NORROVIO_Druck_GeometriebezeichnungenMotor")
                    .Style.Font = New Font("Arial", 12, FontStyle.Bold)
                    .BreakBefore = BreakEnum.Page
                End With
                Body.Children.Add(GetStandardUeberschrift(text))
                image = New RenderImage()
                With image
                    .Image = My.Resources.Motorskizze
                    .Style.Padding.Top = 15
                    .Style.Padding.Left = 15
                End With
                Body.Children.Add(image)
            Else
                section.BreakAfter = BreakEnum.Page
            End If
        End Sub

        'Kennfeld
        Private Function GetMaximalKennfeldRenderObject() As RenderObject
            ' Returns a caption followed by the bitmap of the maximum characteristic map that
            ' _motorUi produces.
            Dim section As New RenderArea
            section.Children.Add(New RenderText(gApp.Language.Text("norrovio_Maximalkennfeld") & ":"))
            section.Children.Add(New RenderImage(_motorUi.GetMaximalkennfeldXyChartBitmap))
            Return section
        End Function
        ''' <summary>
        ''' Same layout as the maximum map, using the rated characteristic map for servo motors.
        ''' </summary>
        Private Function GetNennKennfeldRenderObject() As RenderObject
            Dim section As New RenderArea
            section.Children.Add(New RenderText(gApp.Language.Text("norrovio_Nennkennfeld") & ":"))
            section.Children.Add(New RenderImage(_motorUi.GetNennkennfeldServomotorXyChartBitmap))
            Return section
        End Function

#End Region


#Region "Last" 'alle

#Region "Last - Bewegungsgrafik"

        ''' <summary>
        ''' Adds a subheading and the given image to Body. In the report the subheading is numbered
        ''' from _nummernFolge and nummer, so _nummernFolge = 5 and nummer = 1 print "5.1".
        ''' _nummernFolge is not raised here; the caller does that.
        ''' </summary>
        Private Sub PrintKomplexeLastImage(komplexeLastImage As Image, nummer As Integer, landscape As Boolean,
                                           paddingTop As Unit)
            Dim text As New RenderText()
            Dim image As RenderImage

            With text
                If _druckType = DruckType.DokumentationLast Then
                    .Text = gApp.Language.Text("NORROVIO_Druck_BewegungsGrafik")
                Else
                    .Text = _nummernFolge & "." & nummer & " " & gApp.Language.Text("NORROVIO_Druck_BewegungsGrafik")
                End If

                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
            End With

            Body.Children.Add(GetStandardUeberschrift(text))
            image = New RenderImage()
            With image
                .Image = komplexeLastImage
                .Style.Padding.Top = paddingTop
            End With

            ' In the report, the page breaks after the image and the next page takes the
            ' orientation given by landscape. The layout is a clone, so the document's own
            ' PageLayout stays unchanged.
            If _druckType <> DruckType.DokumentationLast Then
                image.BreakAfter = BreakEnum.Page
                image.LayoutChangeAfter = New LayoutChangeNewPage()
                CType(image.LayoutChangeAfter, LayoutChangeNewPage).PageLayout = PageLayout.Clone()
                CType(image.LayoutChangeAfter, LayoutChangeNewPage).PageLayout.PageSettings.Landscape = landscape
            End If

            Body.Children.Add(image)
        End Sub

#End Region


#Region "Last - Messuhr0"
        ''' <summary>
        ''' Starts the motion-data chapter: the heading opens a new landscape page through a cloned
        ''' layout, and the document's PageLayout is left as it is.
        ''' </summary>
        Private Sub PrintMessuhr0Image()
            Dim text As New RenderText()
            With text
                If _druckType = DruckType.DokumentationLast Then
                    .Text = gApp.Language.Text("NORROVIO_Druck_Bewegungsdaten")
                Else
                    .Text = _nummernFolge & ". " & gApp.Language.Text("NORROVIO_Druck_Bewegungsdaten")
                End If
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                .LayoutChangeBefore = New LayoutChangeNewPage()
                CType(.LayoutChangeBefore, LayoutChangeNewPage).PageLayout = PageLayout.Clone()
                CType(.LayoutChangeBefore, LayoutChangeNewPage).PageLayout.PageSettings.Landscape = True
            End With
            Body.Children.Add(GetStandardUeberschrift(text))

            ' The graphic is numbered 1 and passed landscape = False, so in the report the page
            ' after it returns to portrait, and the image gets 3 units of top padding.
            PrintKomplexeLastImage(GetMessuhrGrafik(MessuhrGrafikAufrufsort.AlleMessuhren, True), 1, False, 3)

            ' Raised once after heading and graphic: with _nummernFolge = 5 the chapter prints
            ' "5." and "5.1", and the next chapter starts at 6.
            _nummernFolge += 1
        End Sub

#End Region


#End Region


#End Region

    End Class


End Namespace
