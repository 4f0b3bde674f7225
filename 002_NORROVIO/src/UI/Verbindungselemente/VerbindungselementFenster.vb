' Edits one connection element of a gearbox in a form with four editors: continuous shaft, shaft
' coupling, gear stage and belt stage. On load, the dropdown is filled with the elements for the
' assigned element's mounting location, and the assigned element is read into the editor that
' matches its type. Only that editor and the type's image are shown. Picking another type makes
' the bound list entry the current element and re-reads the view. Apply copies the editor values
' back into the current element and assigns it to the Verbindungselement property. The
' _changeIntern flag keeps the dropdown handler quiet while the form sets the selection itself.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.My.Resources
Imports Nova.WinForms.TelerikExt.Extensions
Imports PELNOVAN.Tools

Namespace UI.Verbindungselemente
Public Class VerbindungselementFenster
    Inherits Common.NorrovioForm

#Region "Fields"

    ''' <summary>
    ''' Gearbox from the constructor, passed on to the belt and gear stage editors.
    ''' </summary>
    Private ReadOnly _getriebe As DriveControl.Entities.Getriebe
    ''' <summary>
    ''' True while the form itself binds or selects in the dropdown, so SelectedValueChanged returns
    ''' at once and does not replace the current element or reload the editors.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' Elements built by InitDropDown and bound to the dropdown as its data source.
    ''' </summary>
    Private _verbindungselemente As List(Of Verbindungselement)
    ''' <summary>
    ''' Element whose values are shown and which WriteData fills; it is either the assigned element
    ''' or an entry from _verbindungselemente.
    ''' </summary>
    Private _aktuellesVerbindungselement As Verbindungselement

#End Region

    Public Sub New(getriebe As DriveControl.Entities.Getriebe)
        _getriebe = getriebe
        InitializeComponent()
    End Sub

#Region "Events"

    ''' <summary>
    ''' Writes the visible editor's values into the current element; the form is not closed here.
    ''' </summary>
    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles ÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        WriteData()
    End Sub

    ''' <summary>
    ''' A user selection takes the bound list item as the current element, then refreshes the image,
    ''' the visible editor and the values.
    ''' </summary>
    Private Sub VerbindungselementeDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles VerbindungselementeDropDown.SelectedValueChanged
        If _changeIntern Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        _aktuellesVerbindungselement = CType(VerbindungselementeDropDown.SelectedItem.DataBoundItem, Verbindungselement)

        SetImage()
        SetControls()
        ReadAktuellesVerbindungselement()
    End Sub

#End Region

    ''' <summary>
    ''' InitDropDown must run before ReadData, because ReadData selects a dropdown entry by type and
    ''' needs the bound list.
    ''' </summary>
    Private Sub VerbindungselementFenster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
        SetTranslations()
        InitDropDown()
        ReadData()
    End Sub

    ''' <summary>
    ''' Element to edit; it must be set before the form loads. After apply it refers to the current
    ''' element, which is a list entry if the user switched to a different type.
    ''' </summary>
    Public Property Verbindungselement As Verbindungselement

    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text(Verbindungselement.TitelSprachcode)
        TitelLabel.Text = Main.gApp.Language.Text(Verbindungselement.BezeichnungSprachcode)

        ÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    ''' <summary>
    ''' Each entry's Bezeichnung is set to the translated text of its TypeBezeichnung before
    ''' binding, so the dropdown shows translated names.
    ''' </summary>
    Private Sub InitDropDown()
        _changeIntern = True
        _verbindungselemente = Verbindungselement.GetVerbindungselementeListe(Verbindungselement.EinbauOrt)
        For Each element As Verbindungselement In _verbindungselemente
            element.Bezeichnung = Main.gApp.Language.Text(element.TypeBezeichnung)
        Next

        VerbindungselementeDropDown.SetDataSourceAndResetSelectedValue(_verbindungselemente)
        _changeIntern = False
    End Sub

    Private Sub ReadData()
        _changeIntern = True

        ' ReadData requires an assigned element and fails here otherwise.
        If Verbindungselement Is Nothing Then Throw New InvalidOperationException("Es wurde kein Verbindungselement zugewiesen.")

        _aktuellesVerbindungselement = Me.Verbindungselement

        ' Selects the entry for the assigned type; _changeIntern is still set, so the change
        ' handler does nothing.
        VerbindungselementeDropDown.SelectedValue = Verbindungselement.Typ

        ReadAktuellesVerbindungselement()

        ' The belt and gear stage editors receive the location and gearbox whatever the type, so
        ' they are ready if the user switches to them.
        Riemenstufe.EinbauOrt = Verbindungselement.EinbauOrt
        Riemenstufe.Getriebe = _getriebe

        Stirnradstufe.EinbauOrt = Verbindungselement.EinbauOrt
        Stirnradstufe.Getriebe = _getriebe

        SetImage()
        SetControls()

        _changeIntern = False
    End Sub

    Private Sub ReadAktuellesVerbindungselement()
        ' When the selection returns to the assigned element's type, the assigned element replaces
        ' the list entry. Its stored values are shown and later written back. Example: assigned
        ' Riemenstufe, user picks Wellenkupplung, then Riemenstufe again, and the assigned
        ' Riemenstufe is current once more.
        If _aktuellesVerbindungselement.Typ = Verbindungselement.Typ AndAlso Not _aktuellesVerbindungselement.Equals(Verbindungselement) Then
            _aktuellesVerbindungselement = Verbindungselement
        End If

        Select Case _aktuellesVerbindungselement.Typ
            Case VerbindungselementTyp.DurchgehendeWelle
                ReadDataDurchgehendeWelle()
            Case VerbindungselementTyp.Wellenkupplung
                ReadDataWellenkupplung()
            Case VerbindungselementTyp.Zahnradstufe
                ReadDataStirnradstufe()
            Case VerbindungselementTyp.Riemenstufe
                ReadDataRiemenstufe()
            Case Else
                Throw New UnhandledEnumValueException(Verbindungselement.Typ)
        End Select
    End Sub

    Private Sub ReadDataDurchgehendeWelle()
        ' The cast matches the type chosen in ReadAktuellesVerbindungselement, since Typ selects
        ' this method.
        Dim v = CType(_aktuellesVerbindungselement, DurchgehendeWelle)

        DurchgehendeWelle.J = v.Jk
        DurchgehendeWelle.C = v.C

        ' The editor gets a new Gesamtsystem wrapper; the write side unwraps it through Entity.
        DurchgehendeWelle.MassenTraegheitGesamtsystem = New Gesamtsystem(v.MassentraegheitGesamtsystem)
    End Sub

    Private Sub ReadDataWellenkupplung()
        Dim v = CType(_aktuellesVerbindungselement, Wellenkupplung)

        Wellenkupplung.J = v.Jk
        Wellenkupplung.C = v.C
        Wellenkupplung.S = v.S

        Wellenkupplung.MassenTraegheitGesamtsystem = New Gesamtsystem(v.MassentraegheitGesamtsystem)
    End Sub

    Private Sub ReadDataStirnradstufe()
        Dim v = CType(_aktuellesVerbindungselement, Zahnradstufe)

        Stirnradstufe.DM1 = v.d01
        Stirnradstufe.DM2 = v.d02
        Stirnradstufe.JM1 = v.J1
        Stirnradstufe.JM2 = v.J2
        Stirnradstufe.C = v.c2
        Stirnradstufe.Beta = v.Beta
        Stirnradstufe.TR = v.Tr
        Stirnradstufe.EtaProzent = v.ni
        Stirnradstufe.S = v.s2
        Stirnradstufe.A = v.X2
        Stirnradstufe.MassenTraegheitGesamtsystemJM3 = New Gesamtsystem(v.MassentraegheitGesamtsystemJM3)
        Stirnradstufe.MassenTraegheitGesamtsystemJM4 = New Gesamtsystem(v.MassentraegheitGesamtsystemJM4)

        ' The gearbox is assigned after the stage values.
        Stirnradstufe.Getriebe = _getriebe
    End Sub

    Private Sub ReadDataRiemenstufe()
        Dim v = CType(_aktuellesVerbindungselement, Riemenstufe)

        ' The editor's ChangeIntern is raised for the whole bulk load and lowered at the end, the
        ' same way _changeIntern guards this form.
        Riemenstufe.ChangeIntern = True

        Riemenstufe.DM1 = v.d01
        Riemenstufe.DM2 = v.d02
        Riemenstufe.JM1 = v.J1
        Riemenstufe.JM2 = v.J2
        Riemenstufe.C = v.c2
        ' FR takes the entity's Fv and the editor's Fv takes FT; WriteDataRiemenstufe maps them
        ' back crosswise, so a read followed by a write keeps each value in its own field.
        Riemenstufe.FR = v.Fv
        Riemenstufe.Fv = v.FT
        Riemenstufe.FVMode = v.InputFvMode
        Riemenstufe.TR = v.Tr
        Riemenstufe.EtaProzent = v.ni
        Riemenstufe.S = v.s2
        Riemenstufe.A = v.X2

        Riemenstufe.MassenTraegheitGesamtsystemJM3 = New Gesamtsystem(v.MassentraegheitGesamtsystemJM3)
        Riemenstufe.MassenTraegheitGesamtsystemJM4 = New Gesamtsystem(v.MassentraegheitGesamtsystemJM4)

        Riemenstufe.Getriebe = _getriebe

        Riemenstufe.ChangeIntern = False
    End Sub

    Private Sub WriteData()
        ÜbernehmenButton.Focus()
        Select Case _aktuellesVerbindungselement.Typ
            Case VerbindungselementTyp.DurchgehendeWelle
                WriteDataDurchgehendeWelle()
            Case VerbindungselementTyp.Wellenkupplung
                WriteDataWellenkupplung()
            Case VerbindungselementTyp.Zahnradstufe
                WriteDataStirnradstufe()
            Case VerbindungselementTyp.Riemenstufe
                WriteDataRiemenstufe()
            Case Else
                Throw New UnhandledEnumValueException(_aktuellesVerbindungselement.Typ)
        End Select
    End Sub

    Private Sub WriteDataDurchgehendeWelle()
        Dim v = CType(_aktuellesVerbindungselement, DurchgehendeWelle)

        v.Jk = DurchgehendeWelle.J
        v.C = DurchgehendeWelle.C

        ' An empty editor gives Nothing through the null-conditional operator instead of throwing.
        v.MassentraegheitGesamtsystem = DurchgehendeWelle.MassenTraegheitGesamtsystem?.Entity

        ' The property now refers to the written element, so the caller reads the edited result
        ' from it.
        Verbindungselement = v
    End Sub

    Private Sub WriteDataWellenkupplung()
        Dim v = CType(_aktuellesVerbindungselement, Wellenkupplung)

        v.Jk = Wellenkupplung.J
        v.C = Wellenkupplung.C
        v.S = Wellenkupplung.S

        v.MassentraegheitGesamtsystem = Wellenkupplung.MassenTraegheitGesamtsystem?.Entity

        Verbindungselement = v
    End Sub

    Private Sub WriteDataStirnradstufe()
        Dim v = CType(_aktuellesVerbindungselement, Zahnradstufe)

        v.d01 = Stirnradstufe.DM1
        v.d02 = Stirnradstufe.DM2
        v.J1 = Stirnradstufe.JM1
        v.J2 = Stirnradstufe.JM2
        v.c2 = Stirnradstufe.C
        v.Beta = Stirnradstufe.Beta
        v.Tr = Stirnradstufe.TR
        v.ni = Stirnradstufe.EtaProzent
        v.s2 = Stirnradstufe.S
        v.X2 = Stirnradstufe.A
        v.MassentraegheitGesamtsystemJM3 = Stirnradstufe.MassenTraegheitGesamtsystemJM3?.Entity
        v.MassentraegheitGesamtsystemJM4 = Stirnradstufe.MassenTraegheitGesamtsystemJM4?.Entity
        Verbindungselement = v
    End Sub

    Private Sub WriteDataRiemenstufe()
        Dim v = CType(_aktuellesVerbindungselement, Riemenstufe)

        v.d01 = Riemenstufe.DM1
        v.d02 = Riemenstufe.DM2
        v.J1 = Riemenstufe.JM1
        v.J2 = Riemenstufe.JM2
        v.c2 = Riemenstufe.C
        v.Fv = Riemenstufe.FR
        v.FT = Riemenstufe.Fv
        v.InputFvMode = Riemenstufe.FVMode
        v.Tr = Riemenstufe.TR
        v.ni = Riemenstufe.EtaProzent
        v.s2 = Riemenstufe.S
        v.X2 = Riemenstufe.A
        v.MassentraegheitGesamtsystemJM3 = Riemenstufe.MassenTraegheitGesamtsystemJM3?.Entity
        v.MassentraegheitGesamtsystemJM4 = Riemenstufe.MassenTraegheitGesamtsystemJM4?.Entity

        Verbindungselement = v
    End Sub

    Private Sub SetImage()
        ' The image comes from the regulated-system resources by the element's edit image name and
        ' is cast to Bitmap.
        BildPictureBox.Image = CType(Res_Regelstrecke.ResourceManager.GetObject(_aktuellesVerbindungselement.RessourcenBildnameEdit), Bitmap)
    End Sub

    Private Sub SetControls()
        ' Every child of TableLayoutPanel4 is hidden first, so only the editor for the current
        ' type stays visible after the switch.
        For Each c As Control In TableLayoutPanel4.Controls
            c.Visible = False
        Next

        Select Case _aktuellesVerbindungselement.Typ
            Case VerbindungselementTyp.DurchgehendeWelle
                DurchgehendeWelle.Visible = True
            Case VerbindungselementTyp.Wellenkupplung
                Wellenkupplung.Visible = True
            Case VerbindungselementTyp.Zahnradstufe
                Stirnradstufe.Visible = True
            Case VerbindungselementTyp.Riemenstufe
                Riemenstufe.Visible = True
            Case Else
                Throw New UnhandledEnumValueException(_aktuellesVerbindungselement.Typ)
        End Select
    End Sub

End Class
End Namespace
