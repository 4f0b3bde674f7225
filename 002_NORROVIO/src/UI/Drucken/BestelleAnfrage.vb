' Builds a printable quote-request document. The sender's details come from the license data and
' the request's quantity tiers are laid out as table rows. The constructor stores its inputs and
' then runs fixed steps in order: page settings, body content, footer image, then Generate. Each
' step adds render objects to Body or PageLayout. PrintAddress and PrintAnfrageStaffeln add
' content top to bottom. SetPagePadding then gives every top-level body object a default padding
' on any side that was left unset.
Imports C1.C1Preview
Imports C1.C1Preview.RenderObjects


Namespace UI.Drucken
Public Class BestelleAnfrage
    Inherits C1PrintDocument

    Private ReadOnly _anfrageBezeichnung As String
    Private ReadOnly _motorHinweis As String
    Private ReadOnly _anfrageBemerkung As String
    ''' <summary>
    ''' Holds one entry per quantity tier. Each element is read as a String when the tier table is
    ''' built, so the list must hold strings.
    ''' </summary>
    Private ReadOnly _staffeln As ArrayList
    ''' <summary>
    ''' Supplies the sender's company, name, address and contact data to both the address block and
    ''' the closing signature lines.
    ''' </summary>
    Private ReadOnly _license As Activation.License

#Region " Constructors "

    Public Sub New _
        (ByVal staffeln As ArrayList, ByVal anfrageBezeichnung As String, ByVal motorHinweis As String, ByVal anfrageBemerkung As String)

        _staffeln = staffeln
        _anfrageBezeichnung = anfrageBezeichnung
        _motorHinweis = motorHinweis
        _anfrageBemerkung = anfrageBemerkung

        ' The license has to exist before SetBody runs, because PrintAddress and
        ' PrintAnfrageStaffeln read its properties.
        _license = New Activation.License()

        ' Page settings come first so that DefaultUnit is millimetres before any width, coordinate
        ' or padding below is assigned.
        SetPageSettings()

        SetBody()
        SetFooter()
        ' Generate runs only after body and footer are complete, so the paginated result contains
        ' every object added above.
        Generate()


    End Sub

#End Region

#Region " Private Methods "


    Private Sub SetPageSettings()
        ' From here on, bare numbers such as column widths (120, 12), image positions (20, 235)
        ' and paddings (0.5, 8) are read as millimetres.
        DefaultUnit = UnitTypeEnum.Mm
        PageLayout.PageSettings.TopMargin = 15
        PageLayout.PageSettings.LeftMargin = 20
        PageLayout.PageSettings.RightMargin = 21
        PageLayout.PageSettings.BottomMargin = 15
    End Sub


    Private Sub SetBody()
        PrintAddress()
        PrintAnfrageStaffeln()
        ' Runs after both content methods so its default padding reaches every object they added
        ' to Body.
        SetPagePadding()
    End Sub


    Private Sub SetFooter()
        Dim image As New RenderImage()

        image.Image = My.Resources.Fensania_Streifen_Zahnrad
        image.X = 20
        image.Y = 235
        image.Style.ImageAlign.KeepAspectRatio = True
        image.Width = 170

        ' Placed as the page layout's watermark rather than in Body, so it sits at fixed
        ' coordinates and does not move with the flowing text.
        PageLayout.Watermark = image

    End Sub


    Private Sub PrintAddress()

        Dim anrede As String = Nothing
        Dim titel As String = Nothing


        Dim absenderTable As New RenderTable()
        With absenderTable
            .Cols(0).Width = 120

            ' The license stores salutation and title as codes "1" or "2". Any other value leaves
            ' the variable Nothing, and VB's & operator treats that as an empty string, so the
            ' name line simply starts with the first name.
            If _license.Anrede = "1" Then
                anrede = Main.gApp.Language.Text("norrovio_Herr") & " "
            ElseIf _license.Anrede = "2" Then
                anrede = Main.gApp.Language.Text("norrovio_Frau") & " "
            End If

            If _license.Titel = "1" Then
                titel = Main.gApp.Language.Text("norrovio_Dr") & " "
            ElseIf _license.Titel = "2" Then
                titel = Main.gApp.Language.Text("norrovio_Prof") & " "
            End If


            Dim absender As New RenderParagraph()
            With absender.Content
                .AddText(Main.gApp.Language.Text("NORROVIO_Druck_Absender") & vbCrLf, New Font("Arial", 10, FontStyle.Bold))
                .AddText(_license.Firma & vbCrLf, New Font("Arial", 10))
                .AddText(anrede & titel & _license.Vorname & " " & _license.Nachname & vbCrLf, New Font("Arial", 10))
                .AddText(_license.Strasse, New Font("Arial", 10))
            End With

            ' Column 0 (120 mm) holds the sender text and column 1 holds the logo, right- and
            ' top-aligned within the remaining width.
            .Cells(0, 0).RenderObject = absender
            With .Cells(0, 1)

                Dim align As New ImageAlign(ImageAlignHorzEnum.Right, ImageAlignVertEnum.Top, False, False, True,
                                            False, False)

                Dim b As System.Drawing.Bitmap = My.Resources.FensaniaSvg.GetRasterImage(108, 62, True)

                Dim renderImage As New RenderImage(b, align)

                renderImage.Style.Padding.Bottom = 1.5
                renderImage.Style.Padding.Left = 10

                .RenderObject = renderImage
            End With

        End With

        Body.Children.Add(absenderTable)

        Dim empfaengerTable As New RenderTable()
        With empfaengerTable
            ' The narrow 12 mm first column fits only the phone, fax and e-mail labels; their
            ' values go in column 1.
            .Cols(0).Width = 12

            With .Cells(0, 0)
                .Text = _license.PLZ & " " & _license.Ort
                ' Spanning both columns keeps postcode and city from being wrapped inside the 12
                ' mm label column; the country row below does the same.
                .SpanCols = 2
            End With

            With .Cells(1, 0)
                .Text = _license.Land
                .SpanCols = 2
            End With
            .Cells(2, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Telefon")
            .Cells(3, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Fax")
            .Cells(4, 0).Text = Main.gApp.Language.Text("norrovio_lblEMail")
            .Cells(2, 1).Text = _license.Telefon
            .Cells(3, 1).Text = _license.Fax
            .Cells(4, 1).Text = _license.EMail

            .Style.Font = New Font("Arial", 10, FontStyle.Regular)

        End With

        Body.Children.Add(empfaengerTable)


        ' Unlike the sender block, the recipient address and contact rows are fixed text, not
        ' license data.
        Dim lieferadresseTable As New RenderTable()
        With lieferadresseTable

            'Kopfdaten
            With .Cells(0, 0)
                .Text = Main.gApp.Language.Text("NORROVIO_Druck_An")
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
            End With

            .Cells(1, 0).Text = "Fensania GmbH"
            .Cells(2, 0).Text = "Musterstr. 1"

            With .Style
                .Font = New Font("Arial", 10, FontStyle.Regular)
                .Padding.Top = 5
            End With


        End With

        Body.Children.Add(lieferadresseTable)

        Dim lieferadresseStadtTable As New RenderTable()
        With lieferadresseStadtTable
            .Cols(0).Width = 12

            With .Cells(0, 0)
                .Text = "12345 Musterstadt"
                .SpanCols = 2
            End With

            With .Cells(1, 0)
                .Text = "Deutschland"
                .SpanCols = 2
            End With
            .Cells(2, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Telefon")
            .Cells(3, 0).Text = Main.gApp.Language.Text("NORROVIO_Druck_Fax")
            .Cells(4, 0).Text = Main.gApp.Language.Text("norrovio_lblEMail")
            .Cells(2, 1).Text = "+49 (0)1234-567-0"
            .Cells(3, 1).Text = "+49 (0)1234-567-2999"
            .Cells(4, 1).Text = "sales@supplier.example"

            .Style.Font = New Font("Arial", 10, FontStyle.Regular)

        End With

        Body.Children.Add(lieferadresseStadtTable)


    End Sub


    Private Sub PrintAnfrageStaffeln()

        ' Serves both as the printed item number and as the table row index, because row 0 is the
        ' header.
        Dim position As Integer = 1

        Dim kopfTable As New RenderTable()

        With kopfTable

            .Cols(0).Width = 140

            With .Cells(0, 0)
                .Text = Main.gApp.Language.Text("NORROVIO_AnfrageVom") & " " & DateTime.Today.ToLongDateString
                .Style.Font = New Font("Arial", 10, FontStyle.Bold)
            End With

            ' "[PageNo]" and "[PageCount]" are tags the print document replaces with the current
            ' page number and total page count when it paginates.
            .Cells(0, 1).Text = Main.gApp.Language.Text("NORROVIO_Seite", "Seite") & " " _
                              & "[PageNo]" & " " _
                              & Main.gApp.Language.Text("NORROVIO_von", "von") & " " _
                              & "[PageCount]"


            With .Style
                .Font = New Font("Arial", 10, FontStyle.Regular)
                .Padding.Top = 8
            End With

        End With

        Body.Children.Add(kopfTable)


        ' The motor hint line appears only when a non-empty hint was passed in.
        If Not String.IsNullOrEmpty(_motorHinweis) Then
            Dim anfMitMotor As RenderText = New RenderText()
            anfMitMotor.Text = _motorHinweis
            anfMitMotor.Style.Padding.Top = 2

            Body.Children.Add(anfMitMotor)
        End If

        Dim anfPreisProdukt As RenderText = New RenderText()
        anfPreisProdukt.Text = Main.gApp.Language.Text("NORROVIO_Druck_PreisLieferzeitProdukt")
        anfPreisProdukt.Style.Padding.Top = 2

        Body.Children.Add(anfPreisProdukt)


        Dim staffelTable As New RenderTable()
        With staffelTable
            .Cols(0).Width = 10
            .Cols(1).Width = 130

            .Cells(0, 0).Text = Main.gApp.Language.Text("NORROVIO_StaffelPos")
            .Cells(0, 1).Text = Main.gApp.Language.Text("NORROVIO_Druck_Artikelbezeichnung")
            .Cells(0, 2).Text = Main.gApp.Language.Text("NORROVIO_Druck_Menge")

            .Rows(0).Style.GridLines.Bottom = New LineDef(0.5, Color.Black)

            ' Every tier row repeats the same request description; only the quantity column
            ' differs. With three tiers, rows 1 to 3 are filled and position ends at 4.
            For Each staffel As String In _staffeln
                .Cells(position, 0).Text = position.ToString()
                .Cells(position, 1).Text = _anfrageBezeichnung.ToString()
                .Cells(position, 2).Text = staffel.ToString()
                position += 1
            Next

            ' This covers only cells that exist at this point, meaning the header and tier rows.
            ' The remark row is created afterwards and gets its own 8 mm top padding.
            For Each cell As TableCell In .Cells
                cell.RenderObject.Style.Padding.Top = 2
            Next

            ' Because position was advanced past the last tier, the remark lands directly below
            ' it; with no tiers it goes in row 1 under the header. It spans all three columns so
            ' the text has the full table width.
            With .Cells(position, 0)
                .Text = Main.gApp.Language.Text("NORROVIO_Bemerkung") & ":" & vbCrLf & _anfrageBemerkung.ToString()
                .RenderObject.Style.Padding.Top = 8
                .SpanCols = 3
            End With

            With .Style
                .Font = New Font("Arial", 10, FontStyle.Regular)
                .Padding.Top = 5
            End With

        End With

        Body.Children.Add(staffelTable)

        Dim grussText As RenderText = New RenderText()
        grussText.Text = Main.gApp.Language.Text("NORROVIO_Druck_MitfreundlichenGruessen")
        grussText.Style.Padding.Top = 8

        Body.Children.Add(grussText)


        Dim name As RenderText = New RenderText()
        name.Text = _license.Vorname & " " & _license.Nachname
        name.Style.Padding.Top = 8

        Body.Children.Add(name)


        Dim firma As RenderText = New RenderText()
        firma.Text = _license.Firma

        Body.Children.Add(firma)

    End Sub


    Private Sub SetPagePadding()

        ' Only direct children of Body are visited. A side already given a padding, such as Top =
        ' 2 or 8, keeps it; only sides still equal to Unit.Empty get 0.5 mm.
        For Each child As RenderObject In Body.Children
            If child IsNot Nothing Then
                With child.Style.Padding
                    If .Top = Unit.Empty Then
                        .Top = 0.5
                    End If
                    If .Bottom = Unit.Empty Then
                        .Bottom = 0.5
                    End If
                    If .Left = Unit.Empty Then
                        .Left = 0.5
                    End If
                    If .Right = Unit.Empty Then
                        .Right = 0.5
                    End If
                End With
            End If
        Next

    End Sub

#End Region

End Class
End Namespace
