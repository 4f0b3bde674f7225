' Builds parts of a C1 print document for a Regelstrecke. Shared helpers create header-styled
' render tables, convert technical values into display units and format them, turn symbol markup
' into sub- and superscript paragraphs, and render charts and load bars as images. Each kind of
' connection element goes through a type dispatch that maps it to a list of DruckElement rows.
' Every value in those rows passes through ToTechnischerWert, ToAnzeigeWert and the number
' formatter, and its unit text is the configured unit of the same measure. The fields hold inputs
' and print switches that are fixed at construction, plus counters and a flag that may change
' while the document is built.
Imports C1.C1Preview
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Extensions
Imports NORROVIO.Load

Namespace UI.Drucken

    Partial Public Class DokumentationRegelstrecke
        Inherits C1PrintDocument

#Region "Fields and Properties"

        ''' <summary>
        ''' Every field except _nummernFolge, _ergebnisNummernfolge and _istLambda is ReadOnly.
        ''' Those fields can only be assigned in a constructor or an initializer and then stay fixed
        ''' for the life of this document.
        ''' </summary>
        Private ReadOnly _regelstrecke As DriveControl.Regelstrecke.Regelstrecke
        Private ReadOnly _anfrageBezeichnung As String
        Private ReadOnly _motorBezeichnung As String
        Private ReadOnly _getriebeBezeichnung As String
        ''' <summary>
        ''' The print switches are captured once, so changing the choices after construction has no
        ''' effect on this instance.
        ''' </summary>
        Private ReadOnly _printLast As Boolean
        Private ReadOnly _printGetriebe As Boolean
        Private ReadOnly _printRitzel As Boolean
        Private ReadOnly _printRad As Boolean
        Private ReadOnly _printMotor As Boolean
        Private ReadOnly _printUebertragungselemente As Boolean
        Private ReadOnly _printMessuhren As Boolean
        Private ReadOnly _printDatentabelleZyklus As Boolean
        Private ReadOnly _printErgebnisse As Boolean
        Private ReadOnly _komplexeLastAktiv As Boolean
        Private ReadOnly _komplexeLast As KomplexeLastFall
        Private ReadOnly _expertenModus As Boolean
        Private ReadOnly _ausloeserControl As Control
        Private ReadOnly _norrovioApps As NORROVIOApps
        ''' <summary>
        ''' Unlike the fields around it, _nummernFolge is writable, so it is state that can advance
        ''' while the document is being assembled.
        ''' </summary>
        Private _nummernFolge As Integer
        Private ReadOnly _druckType As DruckType

        Public ReadOnly Property DruckTyp As DruckType
            Get
                Return _druckType
            End Get
        End Property

        Private ReadOnly _meldungen As IEnumerable(Of Meldungen.Meldung)
        Private ReadOnly _kalkulationsKern As Calc.Core.KalkulationsKern
        ''' <summary>
        ''' The list reference cannot be replaced, but its contents can still be added to or
        ''' removed.
        ''' </summary>
        Private ReadOnly _drucksteuerElemente As List(Of IDruckSteuerelement)
        ''' <summary>
        ''' These two fields are writable and can change during building, unlike the ReadOnly inputs
        ''' above.
        ''' </summary>
        Private _ergebnisNummernfolge As Integer
        Private _istLambda As Boolean
        Private ReadOnly _motorUi As Motor.EigeneMotoren.MotorBearbeiten

#End Region

#Region "Constants"

        Private Const MotorErgebnisImageText As String = "Motor_Ergebnis"
        Private Const MotorAktiviertImageText As String = "Motor_aktiviert"
        Private Const MotorDeaktiviertImageText As String = "Motor_deaktiviert"

#End Region

#Region "Private Methods"

        ''' <summary>
        ''' Wraps the motor record in a new MotorBearbeiten instance on every call. It passes False
        ''' as the first argument and the record's Motortyp cast to the Motortyp enum.
        ''' </summary>
        Private Shared Function GetMotorBeabeitenUi(motorDaten As DriveControl.Entities.Motor) As Motor.EigeneMotoren.MotorBearbeiten
            Return New Motor.EigeneMotoren.MotorBearbeiten(False, CType(motorDaten.Motortyp, Motortyp), motorDaten)
        End Function

        ''' <summary>
        ''' Erzeugt aus einer Zeitbasierten Transmissionstabellen-Zeile eine Kopie, die als Zeitwert in Stunden anstatt Sekunden gespeichert wird.
        ''' </summary>
        Private Shared Function GetErgebnisItemInStunden(item As DriveControl.Entities.KalkulationsErgebnis) As DriveControl.Entities.KalkulationsErgebnis
            ' A missing row stays missing, so callers can pass lookup results in without checking
            ' them first.
            If item Is Nothing Then
                Return Nothing
            End If

            ' The item's value is taken to be in seconds and tagged with the time measure so that
            ' Umrechnen can convert it; for example, 7200 seconds becomes 2 in the hours unit.
            Dim wertInStunden As New DriveControl.Einheiten.TechnischerWert(item.Wert, DriveControl.Einheiten.Einheitensystem.Instance.Sekunden, DriveControl.Einheiten.Maß.Zeit)
            Dim zielEinheit As DriveControl.Entities.Einheit = DriveControl.Einheiten.Einheitensystem.Instance.Stunden
            Dim umgerechnet As Double = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(wertInStunden, zielEinheit, DriveControl.Einheiten.Maß.Zeit).Wert
            ' The copy keeps the source's load, language code, symbol, neutral name, measure id
            ' and key, but takes the converted value and the hours unit. The last two arguments
            ' are passed as 0 and an empty string instead of being copied from the item.
            Dim toReturn As New DriveControl.Entities.KalkulationsErgebnis(umgerechnet,
                item.Auslastung, item.SprachCode, item.Kurzzeichen, item.SprachNeutraleBezeichnung, zielEinheit, item.MassID, item.Key, 0, "")
            Return toReturn
        End Function

        Private Shared Sub SetDefaultXyChartSettings(xyChart As XYChartNet.XYChartNETCtl)
            ' Fixes the chart at 1000 by 400 client pixels and hides the toolbar. Both gradient
            ' ends are set to white, so the background renders plain white.
            xyChart.ClientSize = New Size(1000, 400)
            xyChart.Toolbar.Visible = False
            xyChart.BackColor = Color.White
            xyChart.Gradient.StartColor = Color.White
            xyChart.Gradient.EndColor = Color.White
        End Sub

        Private Shared Function CreateMotorTechnischerWert(wert As Double, colName As String) As DriveControl.Einheiten.TechnischerWert
            ' The value is read in the unit stored for the named motor table column. The column
            ' supplies the measure and unit ids, and the unit repository resolves them into the
            ' Einheit attached to the returned value.
            Dim spalte As DriveControl.Entities.Tabellenspalte = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetMotorTabellenSpalte(colName)
            Dim spaltenEinheit As DriveControl.Entities.Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(spalte.MassID, spalte.EinheitenID)
            Return New DriveControl.Einheiten.TechnischerWert(wert, spaltenEinheit, spalte.MassID)
        End Function

        ''' <summary>
        ''' Fills one data row of a three-column table from GetNewTable with the translated name,
        ''' the symbol as a formatted paragraph, and the formatted value with an optional unit
        ''' suffix.
        ''' </summary>
        Private Shared Sub FillMessuhr(table As RenderTable, row As Integer, messung As Messuhren.Messung, maßId As DriveControl.Einheiten.Maß, Optional einheit As String = "")
            ' Name
            Dim wert As DriveControl.Einheiten.TechnischerWert = Nothing

            With table
                ' The name column takes only the Text of the formatted paragraph. The symbol
                ' column gets the paragraph object itself, so its sub- and superscript runs are
                ' kept.
                .Cells(row, 0).Text = GetFormattedParagraph(Main.gApp.Language.Text(messung.SprachCode)).Text
                ' Kennzeichen
                .Cells(row, 1).RenderObject = GetFormattedParagraph(messung.Kurzzeichen)
                ' Wert
                If maßId = DriveControl.Einheiten.Maß.Undefiniert Then
                    .Cells(row, 2).Text = DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(messung.Wert)
                Else
                    wert = messung.Wert.ToTechnischerWert(maßId).ToAnzeigeWert()
                    .Cells(row, 2).Text = DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(wert.Wert)
                End If

                ' An explicit einheit takes priority over the converted unit. Without one, the
                ' display unit is appended only when a conversion took place. A unit text of "-"
                ' is never appended, so a dimensionless value prints as the bare number while
                ' other values print as number, space, unit.
                If String.IsNullOrEmpty(einheit) Then
                    If wert IsNot Nothing _
                        AndAlso wert.Einheit.Einheit <> "-" Then .Cells(row, 2).Text += String.Format(" {0}", wert.Einheit.Einheit)
                Else
                    If einheit <> "-" Then .Cells(row, 2).Text += String.Format(" {0}", einheit)
                End If
            End With
        End Sub

        ''' <summary>
        ''' Creates a three-column table with widths 75, 40 and 55, a total of 170. Row 0 is a bold
        ''' Arial 10 header, white on backColor, for name, symbol and value, so callers add data
        ''' from row 1 onward.
        ''' </summary>
        Private Shared Function GetNewTable(backColor As Color) As RenderTable
            Dim table As New RenderTable()
            table.Cols(0).Width = New Unit(75)
            table.Cols(1).Width = New Unit(40)
            table.Cols(2).Width = New Unit(55)

            table.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Near
            table.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Near
            table.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Near

            With table
                With .Cells(0, 0)
                    .Text = Main.gApp.Language.Text("NORROVIO_Druck_Name", False)
                    .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    .Style.BackColor = backColor
                    .Style.TextColor = Color.White
                End With

                With .Cells(0, 1)
                    .Text = Main.gApp.Language.Text("NORROVIO_Druck_Zeichen", False)
                    .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    .Style.BackColor = backColor
                    .Style.TextColor = Color.White
                End With

                With .Cells(0, 2)
                    .Text = Main.gApp.Language.Text("NORROVIO_Druck_Wert", False)
                    .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    .Style.TextAlignHorz = AlignHorzEnum.Near
                    .Style.BackColor = backColor
                    .Style.TextColor = Color.White
                End With
            End With
            Return table
        End Function

        Private Shared Function GetNewErgebnisTable() As RenderTable
            ' Starts from the standard three-column table with the FensaniaHellGruen header
            ' colour. It then resets the widths to 75, 20 and 50 and adds a fourth column of 25,
            ' keeping the same total width of 170 as the other tables.
            Dim table As RenderTable = GetNewTable([Lib].Color.NORROVIOColors.FensaniaHellGruen)
            table.Cols(0).Width = New Unit(75)
            table.Cols(1).Width = New Unit(20)
            table.Cols(2).Width = New Unit(50)
            table.Cols(3).Width = New Unit(25)

            ' Only the fourth column is right-aligned. Its header cell is styled by hand to match
            ' the row 0 cells that GetNewTable already set.
            table.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Far

            With table
                With .Cells(0, 3)
                    .Text = Main.gApp.Language.Text("Regelstrecke_Auslastung")
                    .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    .Style.BackColor = [Lib].Color.NORROVIOColors.FensaniaHellGruen
                    .Style.TextColor = Color.White
                End With
            End With

            ' The top spacing separates a result table from whatever is printed above it.
            table.Style.Spacing.Top = New Unit(3)
            Return table
        End Function

        ''' <summary>
        ''' Generiert _ein_ Auslastungsbild als Image aus einer DynamicProgressBar und gibt diese als Bitmap zurück
        ''' </summary>
        Private Shared Function GetAuslastungsBild(dynamicProgressBar As Controls.DynamicProgressBar) As Bitmap
            ' Draws a separate RadProgressBar instead of the passed control. Only the load value
            ' and the indicator colour, passed to SetBarBackColor, are taken over from it.
            Dim progressBar As New Telerik.WinControls.UI.RadProgressBar()
            ' Value1 takes an Integer, so the load is rounded up; for example, 42.1 becomes 43.
            progressBar.Value1 = CInt(Math.Ceiling(dynamicProgressBar.Auslastung))
            progressBar.Height = 20
            SetBarBackColor(progressBar.ProgressBarElement, dynamicProgressBar.ProgressBar.ProgressBarElement.IndicatorElement1.BackColor3)

            ' The bitmap is one pixel larger than the bar in each direction, and DrawToBitmap
            ' fills all of it. The temporary bar is disposed afterwards, while the returned bitmap
            ' belongs to the caller.
            Dim bild As New Bitmap(progressBar.Width + 1, progressBar.Height + 1)
            progressBar.DrawToBitmap(bild, New Rectangle(0, 0, bild.Width, bild.Height))
            progressBar.Dispose()
            Return bild
        End Function

#Region "Verbindungselement"

        Private Shared Function GetVerbindungselementDruckliste(element As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement) As List(Of DruckElement)
            ' Select Case True checks the TypeOf tests in order and returns the first match. Any
            ' other type reaches Case Else and raises InvalidOperationException. Nothing also
            ' reaches Case Else, because a TypeOf test on Nothing is False, and there
            ' element.GetType() raises a NullReferenceException instead.
            Select Case True
                Case TypeOf element Is DurchgehendeWelle
                    Return GetDurchgehendeWelleDruckliste(CType(element, DurchgehendeWelle))
                Case TypeOf element Is Wellenkupplung
                    Return GetWellenkupplungDruckliste(CType(element, Wellenkupplung))
                Case TypeOf element Is Riemenstufe
                    Return GetRiemenstufeDruckliste(CType(element, Riemenstufe))
                Case TypeOf element Is Zahnradstufe
                    Return GetZahnradstufeDruckliste(CType(element, Zahnradstufe))
                Case Else
                    Throw New InvalidOperationException($"Der Verbindungselementtyp '{element.GetType().Name}' wird vom Ausdruck derzeit nicht unterstützt.")
            End Select
        End Function

        Private Shared Function GetDurchgehendeWelleDruckliste(welle As DurchgehendeWelle) As List(Of DruckElement)
            ' Symbols may carry sub markup, which GetFormattedParagraph renders as subscript. The
            ' values pass through ToAnzeigeWert and print with the configured unit of their measure.
            Dim toReturn As New List(Of DruckElement) From {New DruckElement("norrovio_lblTyp", Main.gApp.Language.Text("norrovio_lblTyp"), Main.gApp.Language.Text("norrovio_DurchWelle"), ""),
                                 New DruckElement("norrovio_lblMassentraegheit", "J", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(welle.Jk.ToTechnischerWert(DriveControl.Einheiten.Maß.Trägheit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Trägheit).Einheit),
                                 New DruckElement("norrovio_lblVerdrehsteifigkeit", "c", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(welle.C.ToTechnischerWert(DriveControl.Einheiten.Maß.Drehsteifigkeit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Drehsteifigkeit).Einheit)}
            Return toReturn
        End Function

        Private Shared Function GetWellenkupplungDruckliste(kupplung As Wellenkupplung) As List(Of DruckElement)
            ' Uses the same layout as the shaft list plus the backlash s, converted through the
            ' Verdrehspiel measure. That gives four rows, and the first row, holding the type, has
            ' no unit.
            Dim toReturn As New List(Of DruckElement) From {New DruckElement("norrovio_lblTyp", Main.gApp.Language.Text("norrovio_lblTyp"), Main.gApp.Language.Text("norrovio_WellenKupp"), ""),
                                                            New DruckElement("norrovio_lblMassentraegheit", "J", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(kupplung.Jk.ToTechnischerWert(DriveControl.Einheiten.Maß.Trägheit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Trägheit).Einheit),
                                                            New DruckElement("norrovio_lblVerdrehsteifigkeit", "c", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(kupplung.C.ToTechnischerWert(DriveControl.Einheiten.Maß.Drehsteifigkeit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Drehsteifigkeit).Einheit),
                                                            New DruckElement("Maß_Verdrehspiel", "s", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(kupplung.S.ToTechnischerWert(DriveControl.Einheiten.Maß.Verdrehspiel).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Verdrehspiel).Einheit)}
            Return toReturn
        End Function

        Private Shared Function GetRiemenstufeDruckliste(stufe As Riemenstufe) As List(Of DruckElement)
            ' Builds eleven rows in a fixed order: type, d01, d02, J1, J2, c2, Fv, FT, Tr, ni and
            ' s2. ni is the only value built with an explicit source unit, WirkungsgradProzent,
            ' rather than from its measure alone.
            Dim toReturn As New List(Of DruckElement) From {New DruckElement("norrovio_lblTyp", Main.gApp.Language.Text("norrovio_lblTyp"), Main.gApp.Language.Text("norrovio_Riemenstufe"), ""),
                                                            New DruckElement("norrovio_UE_RS_d01", "d<sub>M1</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.d01.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Länge).Einheit),
                                                            New DruckElement("norrovio_UE_RS_d02", "d<sub>M2</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.d02.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Länge).Einheit),
                                                            New DruckElement("norrovio_UE_RS_J1", "J<sub>M1</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.J1.ToTechnischerWert(DriveControl.Einheiten.Maß.Trägheit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Trägheit).Einheit),
                                                            New DruckElement("norrovio_UE_RS_J2", "J<sub>M2</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.J2.ToTechnischerWert(DriveControl.Einheiten.Maß.Trägheit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Trägheit).Einheit),
                                                            New DruckElement("norrovio_UE_c2", "c", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.c2.ToTechnischerWert(DriveControl.Einheiten.Maß.Drehsteifigkeit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Drehsteifigkeit).Einheit),
                                                            New DruckElement("norrovio_UE_RS_Fv", "F<sub>V</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.Fv.ToTechnischerWert(DriveControl.Einheiten.Maß.Kraft).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Kraft).Einheit),
                                                            New DruckElement("norrovio_UE_RS_FT", "F<sub>T</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.FT.ToTechnischerWert(DriveControl.Einheiten.Maß.Kraft).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Kraft).Einheit),
                                                            New DruckElement("norrovio_UE_Tr", "T<sub>R</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.Tr.ToTechnischerWert(DriveControl.Einheiten.Maß.Drehmoment).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Drehmoment).Einheit),
                                                            New DruckElement("Maß_Wirkungsgrad", "η", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.ni.ToTechnischerWert(DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, DriveControl.Einheiten.Maß.Wirkungsgrad).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Wirkungsgrad).Einheit),
                                                            New DruckElement("Maß_Verdrehspiel", "s", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.s2.ToTechnischerWert(DriveControl.Einheiten.Maß.Verdrehspiel).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Verdrehspiel).Einheit)}

            ' The A row from X2 is appended only when the stage's EinbauOrt is GetriebeLast,
            ' giving twelve rows in that case and eleven otherwise.
            If stufe.EinbauOrt = DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementEinbauOrt.GetriebeLast Then
                toReturn.Add(New DruckElement("norrovio_lblALN_x2", "A", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.X2.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Länge).Einheit))
            End If

            Return toReturn
        End Function

        Private Shared Function GetZahnradstufeDruckliste(stufe As Zahnradstufe) As List(Of DruckElement)
            ' Builds ten rows in a fixed order: type, d01, d02, J1, J2, c2, Beta as an angle, Tr,
            ' ni and s2. Compared with the belt stage, it has no Fv or FT rows but adds Beta.
            Dim toReturn As New List(Of DruckElement) From {New DruckElement("norrovio_lblTyp", Main.gApp.Language.Text("norrovio_lblTyp"), Main.gApp.Language.Text("norrovio_Zahnradstufe"), ""),
                                                            New DruckElement("norrovio_UE_ZRS_d01", "d<sub>M1</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.d01.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Länge).Einheit),
                                                            New DruckElement("norrovio_UE_ZRS_d02", "d<sub>M2</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.d02.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Länge).Einheit),
                                                            New DruckElement("norrovio_UE_ZRS_J1", "J<sub>M1</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.J1.ToTechnischerWert(DriveControl.Einheiten.Maß.Trägheit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Trägheit).Einheit),
                                                            New DruckElement("norrovio_UE_ZRS_J2", "J<sub>M2</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.J2.ToTechnischerWert(DriveControl.Einheiten.Maß.Trägheit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Trägheit).Einheit),
                                                            New DruckElement("norrovio_UE_c2", "c", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.c2.ToTechnischerWert(DriveControl.Einheiten.Maß.Drehsteifigkeit).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Drehsteifigkeit).Einheit),
                                                            New DruckElement("norrovio_UE_ZRS_betta", "β", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.Beta.ToTechnischerWert(DriveControl.Einheiten.Maß.Winkel).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Winkel).Einheit),
                                                            New DruckElement("norrovio_UE_Tr", "T<sub>R</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.Tr.ToTechnischerWert(DriveControl.Einheiten.Maß.Drehmoment).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Drehmoment).Einheit),
                                                            New DruckElement("Maß_Wirkungsgrad", "η", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.ni.ToTechnischerWert(DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, DriveControl.Einheiten.Maß.Wirkungsgrad).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Wirkungsgrad).Einheit),
                                                            New DruckElement("Maß_Verdrehspiel", "s", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.s2.ToTechnischerWert(DriveControl.Einheiten.Maß.Verdrehspiel).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Verdrehspiel).Einheit)}

            ' As with belt stages, the A row from X2 is added only for GetriebeLast, so the list
            ' has eleven rows in that case and ten otherwise.
            If stufe.EinbauOrt = DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementEinbauOrt.GetriebeLast Then
                toReturn.Add(New DruckElement("norrovio_lblALN_x2", "A", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(stufe.X2.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert.Wert), Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Länge).Einheit))
            End If

            Return toReturn
        End Function

#End Region

        Private Shared Function GetFormattedParagraph(quelltext As String) As RenderParagraph
            ' Both patterns are greedy, and each uses only the first match. For "d<sub>M1</sub>",
            ' subScripts is "M1". With two sub tags, the match runs from the first opening tag to
            ' the last closing tag and keeps the inner tags as text. When there is no match, the
            ' result is empty and nothing is added below.
            Dim subScripts As String = New System.Text.RegularExpressions.Regex("(?<=\<sub\>).+(?=\<\/sub\>)").Match(quelltext).Value
            Dim superScripts As String = New System.Text.RegularExpressions.Regex("(?<=\<sup\>).+(?=\<\/sup\>)").Match(quelltext).Value

            Dim newText As String = quelltext
            ' Replacing with Nothing removes the whole tag pair together with its content, leaving
            ' only the base text, such as "d" in the example above.
            newText = newText.Replace($"<sub>{subScripts}</sub>", Nothing)
            newText = newText.Replace($"<sup>{superScripts}</sup>", Nothing)

            Dim toReturn As New RenderParagraph(AlignHorzEnum.Near)
            ' The base text comes first and the captured parts are appended after it. Markup in
            ' the middle of a string therefore ends up at the end, and a subscript is always
            ' placed before a superscript.
            toReturn.Content.AddText(newText)

            If Not String.IsNullOrEmpty(subScripts) Then toReturn.Content.AddText(subScripts, TextPositionEnum.Subscript)
            If Not String.IsNullOrEmpty(superScripts) Then toReturn.Content.AddText(superScripts, TextPositionEnum.Superscript)
            Return toReturn
        End Function

        ''' <summary>
        ''' Builds an empty three-column table with widths 60, 17 and 93, a total of 170 that
        ''' matches GetNewTable. Its header row uses FensaniaGruen rather than the FensaniaHellGruen
        ''' of result tables and holds name, value and description. Callers fill rows from 1 onward.
        ''' </summary>
        Private Shared Function GetProductKeyTable() As RenderTable
            Dim table As New RenderTable()
            table.Cols(0).Width = New Unit(60)
            table.Cols(1).Width = New Unit(17)
            table.Cols(2).Width = New Unit(93)

            table.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Near
            table.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Near
            table.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Near

            With table
                With .Cells(0, 0)
                    .Text = Main.gApp.Language.Text("NORROVIO_Druck_Name", False)
                    .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    .Style.BackColor = [Lib].Color.NORROVIOColors.FensaniaGruen
                    .Style.TextColor = Color.White
                End With

                With .Cells(0, 1)
                    .Text = Main.gApp.Language.Text("NORROVIO_Druck_Wert", False)
                    .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    .Style.BackColor = [Lib].Color.NORROVIOColors.FensaniaGruen
                    .Style.TextColor = Color.White
                End With

                With .Cells(0, 2)
                    .Text = Main.gApp.Language.Text("norrovio_Beschreibung", False)
                    .Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    .Style.BackColor = [Lib].Color.NORROVIOColors.FensaniaGruen
                    .Style.TextColor = Color.White
                End With
            End With
            Return table
        End Function

#End Region

    End Class

End Namespace
