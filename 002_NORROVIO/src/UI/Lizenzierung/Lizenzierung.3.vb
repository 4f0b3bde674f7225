' Part of the licensing form: it fills, validates and copies the personal-data fields a user
' enters for registration. The country drop-down drives a shared extra drop-down.
' SetStaatenUndAreacodes and SetStaatOrTelecodeVisible store the chosen mode in _extraControl, and
' SetExtraControl then loads area codes or states into it. CheckData, ReadData and WriteData read
' that same field to decide which extra value to check, load or store. _changeIntern is set while
' lists are rebound or filled in code, so the country change handler does not react to those
' changes.
Option Explicit On
Option Strict On
Imports System.Text.RegularExpressions
Imports NORROVIO.Activation
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Lib.Personendaten
Imports NORROVIO.UI._Main
Imports Nova.Tools
Imports Nova.WinForms.TelerikExt.Extensions

Namespace UI.Lizenzierung
Partial Public Class Lizenzierung
    Inherits NORROVIO.UI.Common.NorrovioForm

    ''' <summary>
    ''' When the mode is None, the controls keep whatever visibility they already have, because
    ''' nothing here changes them. Otherwise both controls are shown and the list first shows the
    ''' required-field text. The label and the items then depend on whether area codes or states
    ''' apply.
    ''' </summary>
    Private Sub SetExtraControl()
        If _extraControl <> ExtraControl.None Then

            ExtraRadDropDownList.Visible = True
            ExtraLabel.Visible = True
            ExtraRadDropDownList.Text = gApp.Language.Text("NORROVIO_Pflichtfeld")

            Select Case _extraControl
                Case ExtraControl.Telecode
                    ExtraLabel.Text = gApp.Language.Text("norrovio_lblTelecode")
                    SetAreacodes()
                Case ExtraControl.Staat
                    ExtraLabel.Text = gApp.Language.Text("norrovio_lblStaat")
                    SetStaaten()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Select Case True runs only the first true case. So the land with ID 25 always gets area
    ''' codes, even if states exist for it. Any other land gets states only if the repository
    ''' returns at least one.
    ''' </summary>
    Private Sub SetStaatOrTelecodeVisible()
        If LandDropDown.SelectedItem Is Nothing Then
            _extraControl = ExtraControl.None
        End If

        Const deutschlandId = 25
        Dim deutschlandSelected As Boolean = CType(LandDropDown.SelectedItem.DataBoundItem, Land).LandID = deutschlandId
        ' The states are queried for every land, including ID 25, whose result is then not used.
        Dim staatVorhanden As Boolean = Repositories.Current.DropDownsRepository.GetLandesStaaten(GetSelectedLandId()).Any()

        Select Case True
            Case deutschlandSelected
                _extraControl = ExtraControl.Telecode
            Case staatVorhanden
                _extraControl = ExtraControl.Staat
            Case Else
                _extraControl = ExtraControl.None
        End Select

        SetExtraControl()
    End Sub

    ''' <summary>
    ''' The lower-cased language value is appended straight onto the configured service URL, with no
    ''' separator added. For example, "DE" gives ServiceUrl + "de". "CN" becomes "cn" and then
    ''' "zh-cn", giving ServiceUrl + "zh-cn".
    ''' </summary>
    Private Function GetKommunikationssprachenabhängigeUrl() As String
        Dim abhängigeUrl As String = KommunikationsspracheDropDown.SelectedValue.ToString().ToLower()
        abhängigeUrl = Regex.Replace(abhängigeUrl, "cn", "zh-cn", RegexOptions.IgnoreCase)
        Return String.Format("{0}{1}", gApp.Environment.Config.ServiceUrl, abhängigeUrl)
    End Function

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, so at most one message
    ''' appears per call. With showMessages False the same checks return only the result, with no
    ''' message shown.
    ''' </summary>
    Private Function CheckData(showMessages As Boolean) As Boolean
        If AnredeDropDown.SelectedValue Is Nothing Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_Anrede"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        If String.IsNullOrEmpty(VornameTextBox.Text) Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblVorname"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        If String.IsNullOrEmpty(NachnameTextBox.Text) Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblNachname"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        If String.IsNullOrEmpty(FirmaTextBox.Text) Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblFirma"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        If String.IsNullOrEmpty(StraßeTextBox.Text) Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblStrasse"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        If String.IsNullOrEmpty(PLZTextBox.Text) Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblPLZ"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        If String.IsNullOrEmpty(OrtTextBox.Text) Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblOrt"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        ' A missing selected value counts as a missing land, and so does a value of 0.
        If LandDropDown.SelectedValue Is Nothing OrElse N2Int(LandDropDown.SelectedValue) = 0 Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblLand"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        ' For the land with ID 42, a postal code shorter than five characters is refused. The text
        ' is only checked for length here, not for content.
        If GetSelectedLandId() = 42 AndAlso PLZTextBox.Text.Length < 5 Then
            If showMessages Then MessageBoxManager.Show(gApp.Language.Text("Lizenzierung_DeutschlandPlzFehler"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        If String.IsNullOrEmpty(EMailTextBox.Text) Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblEMail"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        If Not IsValidEMailAddress(EMailTextBox.Text, False) Then
            If showMessages Then MessageBoxManager.Show(gApp.Language.Text("UngueltigeEMailAdresse"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        ' The repeated address must match exactly, including case.
        If EMailTextBox.Text <> EMailWiederholenTextBox.Text Then
            If showMessages Then MessageBoxManager.Show(gApp.Language.Text("Aktivierung_EMailWiederholungFalsch"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        ' The extra field is required only while a mode is active. The mode picks the field label
        ' used in the message.
        If _extraControl <> ExtraControl.None AndAlso (String.IsNullOrEmpty(ExtraRadDropDownList.GetSelectedValue())) Then
            Dim controlName = String.Empty
            Select Case _extraControl
                Case ExtraControl.Telecode : controlName = "norrovio_lblTelecode"
                Case ExtraControl.Staat : controlName = "norrovio_lblStaat"
            End Select
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext(controlName), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        ' "NONE" is the value of the placeholder entry put at the top of this list, so choosing
        ' that entry counts as no language.
        If KommunikationsspracheDropDown.SelectedValue Is Nothing OrElse KommunikationsspracheDropDown.SelectedValue.ToString() = "NONE" Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblKommSprache"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        ' An empty selection gives Nothing, which GetValueOrDefault turns into 0, so it fails the
        ' same way as a branch ID of 0.
        If BrancheDropDown.GetSelectedValue(Of Integer)().GetValueOrDefault() = 0 Then
            If showMessages Then MessageBoxManager.Show(GetFehlendeEingabeSprachtext("norrovio_lblBranche"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The values come from a newly constructed License, so what appears depends on that type's
    ''' constructor. _changeIntern stays True until the end so the country handler does not run
    ''' again while fields are set.
    ''' </summary>
    Private Sub ReadData()
        ' Daten werden aus angelegtem Objekt gelesen und in Maske geschrieben.
        _changeIntern = True
        Dim license As New License
        AnredeDropDown.SelectedValue = N2Int(license.Anrede)
        TitelDropDown.SelectedValue = N2Int(license.Titel)
        VornameTextBox.Text = license.Vorname
        NachnameTextBox.Text = license.Nachname
        FirmaTextBox.Text = license.Firma
        StraßeTextBox.Text = license.Strasse
        PLZTextBox.Text = license.PLZ
        OrtTextBox.Text = license.Ort
        LandDropDown.SelectedValue = N2Int(license.LandID)
        ' This must run after the land is set and before the extra value is assigned. It sets
        ' _extraControl, which the Select below reads, and it fills the list that the value is
        ' chosen from.
        SetStaatenUndAreacodes()
        TelefonTextBox.Text = license.Telefon
        FaxTextBox.Text = license.Fax
        EMailTextBox.Text = license.EMail
        FunktionTextBox.Text = license.Funktion

        SetBranchenDropDownValue(N2Int(license.BrancheID))
        Select Case _extraControl
            Case ExtraControl.Telecode
                ExtraRadDropDownList.SelectedValue = license.Telecode
            Case ExtraControl.Staat
                ExtraRadDropDownList.SelectedValue = license.Staat
        End Select

        ' The stored ID "zh_CN" maps to the drop-down value "CN", which WriteData maps back. An
        ' empty ID selects the placeholder entry.
        Dim kommsprache As String = license.KommSpracheID.Replace("zh_CN", "CN")
        If String.IsNullOrEmpty(kommsprache) Then
            KommunikationsspracheDropDown.SelectedValue = "NONE"
        Else
            KommunikationsspracheDropDown.SelectedValue = kommsprache
        End If

        _changeIntern = False
    End Sub

    Private Sub SetBranchenDropDownValue(brancheId As Integer?)
        BrancheDropDown.SetNullableValue(brancheId, 0)
    End Sub

    ''' <summary>
    ''' Only one of Telecode and Staat gets a value, and the other is blanked. With mode None, both
    ''' are left as the License constructor set them. The Land name always uses the English
    ''' property, whatever language the list is displayed in.
    ''' </summary>
    Private Sub WriteData()
        ' Daten werden von Maske gelesen und in Objekt geschrieben
        Dim license As New License
        license.Section = "USER"
        license.Anrede = AnredeDropDown.SelectedValue.ToString()
        license.Titel = TitelDropDown.GetSelectedValue()
        license.Vorname = VornameTextBox.Text
        license.Nachname = NachnameTextBox.Text
        license.Firma = FirmaTextBox.Text
        license.Strasse = StraßeTextBox.Text
        license.PLZ = PLZTextBox.Text
        license.Ort = OrtTextBox.Text
        license.LandID = LandDropDown.SelectedValue.ToString()
        license.Land = CType(LandDropDown.SelectedItem.DataBoundItem, Land).Englisch
        license.Telefon = TelefonTextBox.Text
        license.Fax = FaxTextBox.Text
        license.EMail = EMailTextBox.Text
        license.Funktion = FunktionTextBox.Text

        Select Case _extraControl
            Case ExtraControl.Telecode
                license.Telecode = ExtraRadDropDownList.SelectedValue.ToString()
                license.Staat = ""
            Case ExtraControl.Staat
                license.Staat = ExtraRadDropDownList.SelectedValue.ToString()
                license.Telecode = ""
        End Select

        license.BrancheID = N2Str(BrancheDropDown.SelectedValue)

        ' The replacement ignores case and matches "CN" anywhere in the value. For example, "CN"
        ' becomes "zh_CN", the reverse of the mapping in ReadData.
        Dim kommsprache As String = Regex.Replace(KommunikationsspracheDropDown.SelectedValue.ToString(), "CN", "zh_CN", RegexOptions.IgnoreCase)
        license.KommSpracheID = kommsprache
        license.KommSprache = CType(KommunikationsspracheDropDown.SelectedItem.DataBoundItem, Language).SprachabhängigeBezeichnung
    End Sub

    ''' <summary>
    ''' Selects the entry whose value is the current UI language's two-letter ISO name.
    ''' _changeIntern covers the rebinding.
    ''' </summary>
    Private Sub SetSpracheDropDownDataSource()
        _changeIntern = True

        Dim languages As List(Of Language) = Repositories.Current.DropDownsRepository.GetLanguagesSprachabhängig()

        SpracheDropDown.SetDataSourceAndResetSelectedValue(languages)
        SpracheDropDown.SelectedValue = gApp.Language.TwoLetterIsoLanguageName
        _changeIntern = False
    End Sub

    ''' <summary>
    ''' Each list is rebound with texts in the current language. For each list, the current
    ''' selection is read first and put back after binding, so a language change keeps the user's
    ''' choices. _changeIntern keeps the country handler from reacting to the rebinding.
    ''' </summary>
    Private Sub SetPersönlicheDatenDropDownsDataSource()
        _changeIntern = True

        ' Anrede DropDown
        Dim currentAnrede = AnredeDropDown.SelectedValue
        Dim sHerr = gApp.Language.Text("norrovio_Herr")
        Dim sFrau = gApp.Language.Text("norrovio_Frau")
        Dim anreden = Anrede.GetComboListe(sHerr, sFrau)
        AnredeDropDown.DataSource = anreden
        AnredeDropDown.SelectedValue = currentAnrede

        ' Titel DropDown
        Dim currentTitel = TitelDropDown.SelectedValue
        Dim sDr = gApp.Language.Text("norrovio_Dr")
        Dim sProf = gApp.Language.Text("norrovio_Prof")
        Dim titelListe = Titel.GetComboListe("", sDr, sProf)
        TitelDropDown.DataSource = titelListe
        TitelDropDown.SelectedValue = currentTitel

        ' Land DropDown
        Dim sBez As String
        Dim t_Sprache As Sprache
        ' Country names appear in German only when the configured language is exactly "DE". Every
        ' other setting uses English names.
        If gApp.Environment.Config.Sprache = "DE" Then
            sBez = "Deutsch"
            t_Sprache = Sprache.Deutsch
        Else
            sBez = "Englisch"
            t_Sprache = Sprache.Englisch
        End If
        LandDropDown.DisplayMember = sBez
        Dim currentLand = LandDropDown.SelectedValue
        Dim laender = New List(Of Land)
        ' A required-field placeholder land goes first, ahead of the repository's lands.
        laender.Add(Land.GetPflichtfeldLand(gApp.Language.Text("NORROVIO_Pflichtfeld")))
        laender.AddRange(Repositories.Current.DropDownsRepository.GetLaender(True, t_Sprache))
        LandDropDown.DataSource = laender
        LandDropDown.SelectedValue = currentLand

        ' Branche DropDown
        Dim currentBranche = BrancheDropDown.GetSelectedValue(Of Integer)()
        Dim _brachenBoxContent = Repositories.Current.DropDownsRepository.GetBranchen(gApp.Language.TwoLetterIsoLanguageName)
        BrancheDropDown.DataSource = _brachenBoxContent
        BrancheDropDown.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.RightBottom
        ' The popup may be resized to the right and bottom, and its width comes from the
        ' BranchenDropDownListElementDropDownWidthWidth setting. This lets entries wider than the
        ' box be read.
        BrancheDropDown.DropDownListElement.DropDownWidth = BranchenDropDownListElementDropDownWidthWidth
        SetBranchenDropDownValue(currentBranche)

        ' Kommunikationssprache DropDown
        Dim currentKommunikationssprachekommunikationssprache = KommunikationsspracheDropDown.SelectedValue
        ' The placeholder entry has the value "NONE", which CheckData treats as no choice. Its
        ' display text is the translated prompt.
        Dim auswahlsoption As New Language(gApp.Language.Text("NORROVIO_Lizenzierung_KommSpracheWaehlen"), "NONE", "NORROVIO_Lizenzierung_KommSpracheWaehlen")
        Dim languages As New List(Of Language)(New Language() {auswahlsoption})
        languages.AddRange(Repositories.Current.DropDownsRepository.GetLanguages(gApp.Language.TwoLetterIsoLanguageName))
        KommunikationsspracheDropDown.DataSource = languages
        KommunikationsspracheDropDown.SelectedValue = currentKommunikationssprachekommunikationssprache

        _changeIntern = False
    End Sub

    ''' <summary>
    ''' Puts the translated missing-value prompt and the translated field label together, separated
    ''' by one space. The argument is a language key, not a display text.
    ''' </summary>
    Private Function GetFehlendeEingabeSprachtext(feldSprachcode As String) As String
        Dim s1 = gApp.Language.Text("norrovio_msgPromptMissingValue")
        Dim s2 = gApp.Language.Text(feldSprachcode)
        Return String.Format("{0} {1}", s1, s2)
    End Function

    ''' <summary>
    ''' This reacts only to user changes. Code that sets the land inside a _changeIntern block
    ''' refreshes the extra list itself where needed.
    ''' </summary>
    Private Sub LandDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles LandDropDown.SelectedValueChanged
        If Not _changeIntern Then
            Cursor.Current = Cursors.WaitCursor
            SetStaatenUndAreacodes()
        End If
    End Sub

    ''' <summary>
    ''' The previous selection is read before the source changes and applied again afterwards. So an
    ''' area code or state that is still in the new list stays chosen. If nothing was chosen before,
    ''' the selection is cleared and the required-field text is shown instead. The same property
    ''' serves as both display and value member.
    ''' </summary>
    Private Sub SetRegionen(dropDownList As Telerik.WinControls.UI.RadDropDownList, dataSource As Object, displayMember As String, valueMember As String)
        Dim currentSelectedValue = dropDownList.GetSelectedValue()
        dropDownList.DataSource = dataSource
        dropDownList.DisplayMember = displayMember
        dropDownList.ValueMember = valueMember
        If String.IsNullOrEmpty(currentSelectedValue) Then
            dropDownList.SelectedValue = Nothing
            dropDownList.Text = gApp.Language.Text("NORROVIO_Pflichtfeld")
        Else
            dropDownList.SelectedValue = currentSelectedValue
        End If

    End Sub

    ''' <summary>
    ''' Reads the ID from the bound Land object rather than from SelectedValue.
    ''' </summary>
    Private Function GetSelectedLandId() As Integer
        Return CType(LandDropDown.SelectedItem.DataBoundItem, Land).LandID
    End Function

    Private Sub SetAreacodes()
        Dim areacodes = Repositories.Current.DropDownsRepository.GetLandesAreacodes(GetSelectedLandId())
        SetRegionen(ExtraRadDropDownList, areacodes, "Areacode", "Areacode")
    End Sub

    Private Sub SetStaaten()
        Dim staaten = Repositories.Current.DropDownsRepository.GetLandesStaaten(GetSelectedLandId())
        SetRegionen(ExtraRadDropDownList, staaten, "Staat", "Staat")
    End Sub

    ''' <summary>
    ''' Does nothing when no land is selected, so the extra control keeps its current mode and
    ''' contents.
    ''' </summary>
    Private Sub SetStaatenUndAreacodes()
        If LandDropDown.SelectedItem Is Nothing Then Return
        SetStaatOrTelecodeVisible()
    End Sub

    ''' <summary>
    ''' Neither value of this enum is used by any code here.
    ''' </summary>
    Private Enum StatusButtonAction
        StatusAktualisieren
        EmailErneutSenden
    End Enum

End Class
End Namespace
