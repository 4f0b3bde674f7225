' Edits the dimensions and material of a gearbox's special output shaft in a dialog. On load it
' sets translated texts and binds the material list, and ReadData then picks standard or special
' mode before ReadAbtriebWerte fills the fields. Those values come either from Sonderwelle or from
' the gearbox's standard output data. Switching mode changes which fields are editable and reloads
' the values. Editing L4 recomputes L3, and editing D3 recomputes the key width B. On accept,
' CheckData validates, WriteData copies every field back into Sonderwelle, and the dialog closes
' with OK; Getriebe and Sonderwelle must be assigned before the form loads.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.Extensions
Imports Telerik.WinControls.Data
Imports NORROVIO.Lib.EventArgs
Imports PELNOVAN.Tools

Namespace UI.Getriebe
Public Class Op8SonderabtriebswelleForm

#Region "Felder"

    ''' <summary>
    ''' Length measure passed to every unit conversion on the form; the constructor sets it to
    ''' Maß.Länge.
    ''' </summary>
    Private ReadOnly _längenMaß As Maß
    ''' <summary>
    ''' While True, WellenauswahlRadDropDownList_SelectedValueChanged returns at once without
    ''' touching the fields.
    ''' </summary>
    Private _changeIntern As Boolean

#End Region

#Region "Constructors"

    Public Sub New()

        InitializeComponent()
        _längenMaß = Maß.Länge

    End Sub

#End Region

#Region "Properties"

    Property Getriebe As DriveControl.Entities.Getriebe
    ''' <summary>
    ''' Its OP code ("A" or "B") decides which checks CheckData runs, whether B is derived from D3,
    ''' and whether L5 and L6 stay read-only.
    ''' </summary>
    Property Sonderwelle As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle

#End Region

#Region "Events"

    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles ÜbernehmenButton.Click

        Cursor.Current = Cursors.WaitCursor

        ' On a failed check the dialog stays open, and CheckData has already shown a message and
        ' focused the offending field.
        If CheckData() Then
            WriteData()
            DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub AbbrechenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbbrechenButton.Click

        Cursor.Current = Cursors.WaitCursor

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub L4TechnischerWert_ValueChanged(sender As Object, e As EventArgs) Handles L4TechnischerWert.ValueChanged

        Cursor.Current = Cursors.WaitCursor

        ' Keeps L3 following L4 by the same offset as the shaft's original L3 and L4.
        BerechneL3()

    End Sub

    Private Sub D3TechnischerWert_ValueChanged(sender As Object, e As EventArgs) Handles D3TechnischerWert.ValueChanged

        Cursor.Current = Cursors.WaitCursor

        ' The key width depends on D3, so B is recomputed whenever D3 changes.
        BerechneB()

    End Sub
    ''' <summary>
    ''' Runs on user selection and also when ReadData sets the selected value during Load.
    ''' </summary>
    Private Sub WellenauswahlRadDropDownList_SelectedValueChanged(sender As Object, e As EventArgs) Handles WellenauswahlRadDropDownList.SelectedValueChanged
        If _changeIntern = True Then
            Return
        End If

        ' The selected value is the list key, 0 for standard and 1 for special, so it converts to
        ' False or True.
        Dim varOP8Sonderwelle As Boolean = CType(WellenauswahlRadDropDownList.SelectedValue, Boolean)

        ' Only the special shaft allows editing of L4, L5, L6, D3, R and the material; L3, D4 and
        ' B are not touched here.
        L4TechnischerWert.ReadOnly = Not varOP8Sonderwelle
        L5TechnischerWert.ReadOnly = Not varOP8Sonderwelle
        L6TechnischerWert.ReadOnly = Not varOP8Sonderwelle
        D3TechnischerWert.ReadOnly = Not varOP8Sonderwelle
        RTechnischerWert.ReadOnly = Not varOP8Sonderwelle
        WerkstoffDropDown.Enabled = varOP8Sonderwelle

        ' For type B, L5 and L6 stay read-only even in special mode, which overrides the two lines
        ' above.
        If Sonderwelle.OP = "B" Then 'für Standardgetriebe bei OP8 Sonderwelle Typ B L5 und L6 immer ReadOnly
            L5TechnischerWert.ReadOnly = True
            L6TechnischerWert.ReadOnly = True
        End If

        ' Reloads the values for the newly chosen mode inside a BooleanTempValue scope over
        ' _changeIntern, the flag tested at the top of this handler.
        Using New BooleanTempValue(_changeIntern, Sub(val) _changeIntern = val, Nothing)

            ReadAbtriebWerte()

        End Using

    End Sub

    ''' <summary>
    ''' Order matters: the material list must be bound before ReadData sets the material as the
    ''' selected value.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor

        Me.SetDefaultIcon()

        SetTranslations()

        LoadWerkstoffeCombo()

        ReadData()

    End Sub

    Private Sub SetTranslations()

        Me.Text = gApp.Language.Text("norrovio_OP8SonderWelle")
        lblWS.Text = gApp.Language.Text("norrovio_Werkstoff")

        ÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")

        WellenauswahlLabel.Text = gApp.Language.Text("NORROVIO_Wellenauswahl")

    End Sub

    Private Sub LoadWerkstoffeCombo()

        WerkstoffDropDown.DataSource = Repositories.Repositories.Current.GetriebeRepository.GetGetriebeWerkstoffeDropDownDataSource()

    End Sub

#End Region

#Region "Methods"

#Region "View"

    Private Sub LoadWellenauswahlDropDownList()

        ' Keys 0 and 1 become the dropdown values, read back as False/True and set by ReadData.
        Dim wellenListe = New Dictionary(Of Integer, String)

        wellenListe.Add(0, gApp.Language.Text("NORROVIO_Standardwelle"))
        wellenListe.Add(1, gApp.Language.Text("NORROVIO_Sonderwelle"))

        WellenauswahlRadDropDownList.DataSource = wellenListe
        ' If the gearbox does not allow a special shaft, the user cannot change the mode that
        ' ReadData selects.
        WellenauswahlRadDropDownList.Enabled = Getriebe.IstSonderwelleErlaubt

    End Sub

    ''' <summary>
    ''' Fills every dimension field and the material from the source matching the current mode.
    ''' </summary>
    Private Sub ReadAbtriebWerte()

        Dim varIsOP8Sonderwelle As Boolean = CType(WellenauswahlRadDropDownList.SelectedValue, Boolean)

        If varIsOP8Sonderwelle Then 'Sonderwelle: Bemasstollernanzen Op8SonderabtriebswelleForm
            ' Stored values are in the LaengeMM unit and are converted via ToKalkWert for display
            ' in the current length unit.
            L3TechnischerWert.KalkWert = New TechnischerWert(Sonderwelle.L3, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            L4TechnischerWert.KalkWert = New TechnischerWert(Sonderwelle.L4, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            L5TechnischerWert.KalkWert = New TechnischerWert(Sonderwelle.L5, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            L6TechnischerWert.KalkWert = New TechnischerWert(Sonderwelle.L6, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            D3TechnischerWert.KalkWert = New TechnischerWert(Sonderwelle.D3, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            D4TechnischerWert.KalkWert = New TechnischerWert(Sonderwelle.D4, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            RTechnischerWert.KalkWert = New TechnischerWert(Sonderwelle.R, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            BTechnischerWert.KalkWert = New TechnischerWert(Sonderwelle.B, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            'Setzt Passfederbreite wenn sie Null ist
            If Sonderwelle.B.Equals(0) Then
                ' A stored key width of zero is replaced by the width derived from the current D3
                ' field.
                BerechneB()
            End If
            WerkstoffDropDown.SelectedValue = Sonderwelle.Werkstoff
            ' If the stored material gave no selection, falls back to the material of the
            ' gearbox's standard output.
            If WerkstoffDropDown.SelectedValue Is Nothing Then
                WerkstoffDropDown.SelectedValue = Getriebe.FensaniaGetriebe.GetriebeAbtrieb.Abtrieb_material
            End If
        Else 'Standard: Getriebedaten verwenden, bzw. OP8KonfigForm
            ' Standard mode shows the gearbox's own output dimensions, including the OP8 D3, D4
            ' and R values.
            L3TechnischerWert.KalkWert = New TechnischerWert(Getriebe.FensaniaGetriebe.GetriebeAbtrieb.Abtrieb_l3, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            L4TechnischerWert.KalkWert = New TechnischerWert(Getriebe.FensaniaGetriebe.GetriebeAbtrieb.Abtrieb_l4, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            L5TechnischerWert.KalkWert = New TechnischerWert(Getriebe.FensaniaGetriebe.GetriebeAbtrieb.abtrieb_l5, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            L6TechnischerWert.KalkWert = New TechnischerWert(Getriebe.FensaniaGetriebe.GetriebeAbtrieb.Abtrieb_l6, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            D3TechnischerWert.KalkWert = New TechnischerWert(Getriebe.FensaniaGetriebe.GetriebeAbtrieb.D3_OP8, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            D4TechnischerWert.KalkWert = New TechnischerWert(Getriebe.FensaniaGetriebe.GetriebeAbtrieb.D4_OP8, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            RTechnischerWert.KalkWert = New TechnischerWert(Getriebe.FensaniaGetriebe.GetriebeAbtrieb.R_OP8, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            BTechnischerWert.KalkWert = New TechnischerWert(Getriebe.FensaniaGetriebe.GetriebeAbtrieb.Abtrieb_b1, Einheitensystem.Instance.LaengeMM, _längenMaß).ToKalkWert.Wert
            WerkstoffDropDown.SelectedValue = Getriebe.FensaniaGetriebe.GetriebeAbtrieb.Abtrieb_material
        End If

    End Sub

#End Region

#Region "Data"

    Private Sub ReadData()

        LoadWellenauswahlDropDownList()
        ' Selects special mode (1) only when the gearbox allows it and the shaft is both marked
        ' special and active; otherwise it selects standard (0).
        WellenauswahlRadDropDownList.SelectedValue = IIf(Getriebe.IstSonderwelleErlaubt AndAlso Sonderwelle.IstSonderwelle AndAlso Sonderwelle.Aktiv, 1, 0)

        ReadAbtriebWerte()

    End Sub

    ''' <summary>
    ''' Writes all fields back regardless of mode, so in standard mode the displayed standard values
    ''' are stored and Aktiv becomes False.
    ''' </summary>
    Private Sub WriteData()

        ' Each field is converted from the display unit into the LaengeMM unit before storing.
        Sonderwelle.L3 = Einheitensystem.Instance.Umrechnen(L3TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert
        Sonderwelle.L4 = Einheitensystem.Instance.Umrechnen(L4TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert
        Sonderwelle.L5 = Einheitensystem.Instance.Umrechnen(L5TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert
        Sonderwelle.L6 = Einheitensystem.Instance.Umrechnen(L6TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert
        Sonderwelle.D3 = Einheitensystem.Instance.Umrechnen(D3TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert
        Sonderwelle.D4 = Einheitensystem.Instance.Umrechnen(D4TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert
        Sonderwelle.R = Einheitensystem.Instance.Umrechnen(RTechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert
        Sonderwelle.B = Einheitensystem.Instance.Umrechnen(BTechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert
        Sonderwelle.Aktiv = CType(WellenauswahlRadDropDownList.SelectedValue, Boolean)
        Sonderwelle.Werkstoff = WerkstoffDropDown.SelectedValue

    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows its rule, focuses that field and returns
    ''' False.
    ''' </summary>
    Private Function CheckData() As Boolean

        ' Values are converted with Maß.Länge, the same measure as _längenMaß, so the limits below
        ' are compared in the LaengeMM unit.
        Dim L4 = Einheitensystem.Instance.Umrechnen(L4TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, Maß.Länge).Wert
        Dim L5 = Einheitensystem.Instance.Umrechnen(L5TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, Maß.Länge).Wert
        Dim L6 = Einheitensystem.Instance.Umrechnen(L6TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, Maß.Länge).Wert
        Dim D3 = Einheitensystem.Instance.Umrechnen(D3TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, Maß.Länge).Wert
        Dim D4 = Einheitensystem.Instance.Umrechnen(D4TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, Maß.Länge).Wert
        Dim R = Einheitensystem.Instance.Umrechnen(RTechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeMM, Maß.Länge).Wert

        ' L4 must lie in 1..1000 inclusive; for example, 0.5 or 1000.1 are rejected.
        If L4 < 1 Or L4 > 1000 Then
            MessageBoxManager.Show("1000 ≥ L4 ≥ 1", MsgBoxStyle.Exclamation, "NORROVIO")
            L4TechnischerWert.Focus()
            Return False
        End If

        ' Type A also needs 0 < L5 < L4 and L6 < L4 - L5; for example, with L4 = 100 and L5 = 30,
        ' L6 must be below 70.
        If Sonderwelle.OP = "A" Then 'Bedingung für Typ A
            If L5.Equals(0) Then
                MessageBoxManager.Show("L5 > 0", MsgBoxStyle.Exclamation, "NORROVIO")
                L5TechnischerWert.Focus()
                Return False
            End If

            If L5 >= L4 Then
                MessageBoxManager.Show("L5 < L4", MsgBoxStyle.Exclamation, "NORROVIO")
                L5TechnischerWert.Focus()
                Return False
            End If

            If L6 >= L4 - L5 Then
                MessageBoxManager.Show("L6 < L4 - L5", MsgBoxStyle.Exclamation, "NORROVIO")
                L6TechnischerWert.Focus()
                Return False
            End If
        End If

        ' The 6 mm minimum matches the lowest band in GetPassfederBreiteFromD3.
        If D3 < 6 Then
            MessageBoxManager.Show("D3 ≥ 6 mm", MsgBoxStyle.Exclamation, "NORROVIO")
            D3TechnischerWert.Focus()
            Return False
        End If

        ' Keeps at least a 0.02 clearance below D4; for example, with D4 = 20, D3 must be below
        ' 19.98.
        If D3 >= D4 - 0.02 Then
            MessageBoxManager.Show("D3 < D4 - 0,02 mm", MsgBoxStyle.Exclamation, "NORROVIO")
            D3TechnischerWert.Focus()
            Return False
        End If

        If R < 0.01 Then
            MessageBoxManager.Show("R ≥ 0,01 mm", MsgBoxStyle.Exclamation, "NORROVIO")
            RTechnischerWert.Focus()
            Return False
        End If

        ' The radius must fit in the step between the diameters, rounded to three decimals; for
        ' example, D4 = 20 and D3 = 15 allow R up to 2.5.
        If R > Math.Round(0.5 * (D4 - D3), 3) Then
            MessageBoxManager.Show("R ≤ (1/2) x (D4 - D3)", MsgBoxStyle.Exclamation, "NORROVIO")
            RTechnischerWert.Focus()
            Return False
        End If

        Return True

    End Function

#End Region

#Region "Calculate"

    ''' <summary>
    ''' Derives the key width shown in B from the D3 field; for any OP other than "A", B is set to
    ''' zero.
    ''' </summary>
    Private Sub BerechneB()

        Dim längeneinheit = Einheitensystem.Instance.LaengeMM

        Dim passfederBreite_mm As Double

        'Passfederbreite nur bei Typ A berechnen, nicht bei Typ E!
        If _Sonderwelle.OP = "A" Then
            ' D3 is converted to the LaengeMM unit so it can be looked up in the millimetre table.
            passfederBreite_mm = GetPassfederBreiteFromD3(Einheitensystem.Instance.Umrechnen(D3TechnischerWert.TechnischerWert, längeneinheit, _längenMaß).Wert)
        Else
            passfederBreite_mm = 0.0
        End If
        BTechnischerWert.KalkWert = New TechnischerWert(passfederBreite_mm, längeneinheit, _längenMaß).ToKalkWert.Wert

    End Sub

    ''' <summary>
    ''' Shifts L3 by the change in L4 relative to the original values; for example, AbtriebL3 = 120,
    ''' AbtriebL4 = 40 and a new L4 of 50 give L3 = 130.
    ''' </summary>
    Private Sub BerechneL3()

        'L3 = L3_alt - L4_alt + L4
        Dim L3_alt = Sonderwelle.AbtriebL3
        Dim L4_alt = Sonderwelle.AbtriebL4
        Dim L4TWert As TechnischerWert = L4TechnischerWert.TechnischerWert
        Dim L4 = Einheitensystem.Instance.Umrechnen(L4TWert, Einheitensystem.Instance.LaengeMM, _längenMaß).Wert

        Dim varL3 = L3_alt - L4_alt + L4

        L3TechnischerWert.Wert = varL3

    End Sub

#End Region

    Private Function GetAbsoluteD3Min() As Double
        ' Same lower bound that CheckData enforces for D3.
        Return 6.0 'Mindest Durchmesser ist 6 mm

    End Function

    Private Function GetAbsoluteD3Max() As Double
        ' Matches the top of the last band in GetPassfederBreiteFromD3.
        Return 65.0 'vom Kunde vorgegeben, max. DKv xx-32
    End Function

    ''' <summary>
    ''' Maps D3 in millimetres to a key width through bands whose upper bounds are inclusive; for
    ''' example, D3 = 20 falls in 17–22 and gives 6, while anything below 6 or above 65 gives 0.
    ''' </summary>
    Private Function GetPassfederBreiteFromD3(d3Mm As Double) As Double
        'Berechnung der Passfederbreite nach D3_OP8: Bemasstollernanzen Op8SonderabtriebswelleForm, 02.03.2015

        Select Case True
            Case d3Mm >= 6.0 And d3Mm <= 8.0  '6 - 8
                Return 2.0
            Case d3Mm > 8.0 And d3Mm <= 10.0 '8 - 10
                Return 3.0
            Case d3Mm > 10.0 And d3Mm <= 12.0 '10 - 12
                Return 4.0
            Case d3Mm > 12.0 And d3Mm <= 17.0 '02.03.2015 war 22.0 davor
                Return 5.0
            Case d3Mm > 17.0 And d3Mm <= 22.0 '02.03.2015 war 30.0 davor
                Return 6.0
            Case d3Mm > 22.0 And d3Mm <= 30.0 '22 - 30
                Return 8.0
            Case d3Mm > 30.0 And d3Mm <= 38.0 '30 - 38
                Return 10.0
            Case d3Mm > 38.0 And d3Mm <= 44.0 '44 - 38
                Return 12.0
            Case d3Mm > 44.0 And d3Mm <= 50.0 '50 - 44
                Return 14.0
            Case d3Mm > 50.0 And d3Mm <= 58.0 '58 - 50
                Return 16.0
            Case d3Mm > 58.0 And d3Mm <= 65.0 ' 65 - 58
                Return 18.0
            Case Else
                Return 0.0
        End Select

    End Function

#End Region

End Class
End Namespace
