' Builds a plain-text CAD request file that describes the chosen gearbox, an optional pinion, the
' motor and its adapter flange, the customer's licence data and the ticked output formats, adds a
' salted checksum and writes the file into a folder the user picks. On load, the form reads the
' saved folder, or the My Documents folder if none is saved, and shows the target path. The format
' checkboxes switch the save button on and off. Saving checks that the folder exists, creates the
' file name once, builds the text in CreateCadFile and writes it. Before saving, the caller must
' set Getriebe, Motor, Zubehoer, LicUserdata and Produktschluessel, because CreateCadFile reads
' all of them. On close, the folder is stored back in the configuration.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Math
Imports System.Media
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Adapterplatten
Imports Nova.Tools
Imports Telerik.WinControls

Namespace UI
Public Class CadDatenForm
    Inherits NORROVIO.UI.Common.NorrovioForm

#Region "private Eigenschaften"

    ''' <summary>
    ''' Licence data that fills the "Data:" section of the request file; set from outside through
    ''' LicUserdata.
    ''' </summary>
    Private _license As Activation.License
    ''' <summary>
    ''' Stays empty until the first save. Later saves reuse it, so they overwrite the same file with
    ''' the same checksum salt. Choosing a new folder or closing the form clears it.
    ''' </summary>
    Private _cadFileName As String = ""
    ''' <summary>
    ''' Target folder. Load reads it from the configuration, the folder dialog changes it, and
    ''' Closed writes it back when it is not empty.
    ''' </summary>
    Private _cadFilePath As String = ""
    ''' <summary>
    ''' Set only when a new file name is created, so the timestamp in the file name and the
    ''' Time/Year/Month/Day lines in the content always match.
    ''' </summary>
    Private _creationDate As Date
    ''' <summary>
    ''' German culture that formats the file name timestamp and the date lines; created in Load,
    ''' before any save can run.
    ''' </summary>
    Private _deutscheCultureInfo As CultureInfo
    ''' <summary>
    ''' Written unchanged into the "Gearbox: Code" line.
    ''' </summary>
    Private _produktschluessel As String
    Private _Motor As DriveControl.Entities.Motor
    Private _Getriebe As DriveControl.Entities.Getriebe
    ''' <summary>
    ''' Of these accessories, only a RitzelAuswahl entry is read, to build the optional pinion
    ''' sections.
    ''' </summary>
    Private _Zubehoer As IEnumerable(Of Zubehoer.IZubehoer)

#End Region

#Region "Public Eigenschaften"

    Public WriteOnly Property Produktschluessel() As String
        Set(ByVal Wert As String)
            _produktschluessel = Wert
        End Set
    End Property

    Public Property LicUserdata() As Activation.License
        Get
            Return _license
        End Get
        Set(ByVal value As Activation.License)
            _license = value
        End Set
    End Property

    Public Property Motor As DriveControl.Entities.Motor
        Get
            Return _Motor
        End Get
        Set(value As DriveControl.Entities.Motor)
            _Motor = value
        End Set
    End Property

    Public Property Getriebe As DriveControl.Entities.Getriebe
        Get
            Return _Getriebe
        End Get
        Set(value As DriveControl.Entities.Getriebe)
            _Getriebe = value
        End Set
    End Property

    Public Property Zubehoer As IEnumerable(Of Zubehoer.IZubehoer)
        Get
            Return _Zubehoer
        End Get
        Set(value As IEnumerable(Of Zubehoer.IZubehoer))
            _Zubehoer = value
        End Set
    End Property

#End Region

#Region "Events Fenster"

    ''' <summary>
    ''' InitCadFilesPath must run before SetCadFilePath, because the path shown comes from
    ''' _cadFilePath. Since _cadFileName is still empty, the text box shows only the folder part.
    ''' </summary>
    Private Sub CadDatenForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        SetBackColor()
        Extensions.FormExtensions.SetDefaultIcon(Me)
        SetTranslations()
        InitCadFilesPath()
        ' CreateCadFileName and CreateCadFile both format with this culture, so it has to exist
        ' before the first click on save.
        _deutscheCultureInfo = CultureInfo.CreateSpecificCulture("de")
        SetCadFilePath()
        ' Attaches the menu that holds the copy entry handled in KopierenToolStripMenuItem_Click.
        CadFilePathTextBox.ContextMenuStrip = cmnuCADPath
    End Sub

    ''' <summary>
    ''' Keeps the last used folder only when one is set, so the next time the form opens it starts
    ''' there.
    ''' </summary>
    Private Sub CadDatenForm_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        If _cadFilePath.Length > 0 Then
            gApp.Environment.Config.CadFilePath = _cadFilePath
        End If
        _cadFileName = ""
    End Sub

#End Region

#Region "Dialogbezogene Subs/Funktionen oder logische Bausteine"

    Private Sub SetTranslations()

        Me.Text = gApp.Language.Text("norrovio_CADAusgabe")
        FormateGroupBox.Text = gApp.Language.Text("norrovio_fraCADFormate")
        'set Langugae for 2D and 3D Cad formats 
        ZweiDGroupBox.Text = gApp.Language.Text("norrovio_CAD2DFormate")
        DreiDGroupBox.Text = gApp.Language.Text("norrovio_CAD3DFormate")
        HinweiseGroupBox.Text = gApp.Language.Text("norrovio_fraHinweise")
        Hinweis1Label.Text = gApp.Language.Text("norrovio_lblCADHinweis1")
        Hinweis2Label.Text = gApp.Language.Text("norrovio_lblCADHinweis2")
        Hinweis3Label.Text = gApp.Language.Text("norrovio_lblCADHinweis3")
        Hinweis4Label.Text = gApp.Language.Text("norrovio_lblCADHinweis4")
        FileUploadLabel.Text = gApp.Language.Text("AutoCADGen")
        CadGenerierungLabel.Text = gApp.Language.Text("ManuCADGen")
        ToolTip1.SetToolTip(OrdnerAuswahlButton, gApp.Language.Text("norrovio_cmdCADChDir"))
        DateiSpeichernButton.Text = gApp.Language.Text("norrovio_cmdCADSpeichern")
        ' The address from the link label goes on a second line of the button caption, below the
        ' localized text.
        EMailAnButton.Text = gApp.Language.Text("EMailAn") + vbNewLine & EMailAdresseLinkLabel.Text
        KopierenToolStripMenuItem.Text = gApp.Language.Text("norrovio_Copy")
        SchliessenButton.Text = gApp.Language.Text("norrovio_cmdSchliessen")
    End Sub

    ''' <summary>
    ''' An empty configured folder falls back to the user's My Documents folder.
    ''' </summary>
    Private Sub InitCadFilesPath()
        _cadFilePath = gApp.Environment.Config.CadFilePath

        If _cadFilePath.Length = 0 Then
            _cadFilePath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        End If

    End Sub

    Private Sub SetBackColor()
    End Sub

    ''' <summary>
    ''' Shows folder plus file name; before the first save, or after a folder change, this is the
    ''' folder alone.
    ''' </summary>
    Private Sub SetCadFilePath()
        CadFilePathTextBox.Text = CreateCadFilePath()
    End Sub

    ''' <summary>
    ''' File.WriteAllText replaces an existing file, which is why a repeated save with the same name
    ''' overwrites the earlier request.
    ''' </summary>
    Private Sub SaveFile(ByVal path As String, ByVal ausgabe As String)
        File.WriteAllText(path, ausgabe)
    End Sub

    ''' <summary>
    ''' The save button is on when at least one of the five formats is ticked. For example, only PDF
    ''' ticked gives True; nothing ticked turns the button off.
    ''' </summary>
    Private Sub ChackCadGenerierungAllowed()
        Dim constAll As Boolean = DwgCheckBox.Checked Or DxfCheckBox.Checked Or IgesCheckBox.Checked Or PdfCheckBox.Checked Or StepCheckBox.Checked
        If constAll = True Then
            DateiSpeichernButton.Enabled = True
        Else
            DateiSpeichernButton.Enabled = False
        End If
    End Sub
#End Region

#Region "Ereignisbehandlungsroutinen"

    ''' <summary>
    ''' Opens the upload link stored for the current interface language. Single throws if the
    ''' language list holds no entry, or more than one, with that ID.
    ''' </summary>
    Private Sub FileUploadButton_Click(sender As Object, e As EventArgs) Handles FileUploadButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim v_pp = gApp.Language.TwoLetterIsoLanguageName
        Dim sprache As Language = Repositories.Repositories.Current.DropDownsRepository.GetLanguages(v_pp).Single(Function(l) l.LngID = v_pp)
        Nova.Tools.StartLink(sprache.CADUploadLink)
    End Sub

    ''' <summary>
    ''' Opens a mailto link to the address shown in the link label; the Using block disposes
    ''' whatever StartLink returns right away.
    ''' </summary>
    Private Sub EMailAnButton_Click(sender As Object, e As EventArgs) Handles EMailAnButton.Click
        Cursor.Current = Cursors.WaitCursor
        Using p = Nova.Tools.StartLink("mailto:" & EMailAdresseLinkLabel.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Order of steps: check the folder, fix the file name and timestamp if missing, build the
    ''' content, add the checksum, write the file, refresh the shown path.
    ''' </summary>
    Private Sub DateiSpeichernButton_Click(sender As Object, e As EventArgs) Handles DateiSpeichernButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim pfad As String
        Dim space = "#"

        ' If the folder is missing, a message shows the path and the method returns before any
        ' file name is created.
        If CadFilesPathExists() = False Then
            Dim text As String = gApp.Language.Text("norrovio_DirNotExist") & vbNewLine & _cadFilePath & vbNewLine & gApp.Language.Text("norrovio_SelNewDir")
            DriveControl.Manager.MessageBoxManager.Show(text, MsgBoxStyle.Exclamation, "NORROVIO")
            Exit Sub
        End If

        ' A name is created only on the first save in the current folder. The reused _creationDate
        ' keeps the content's date lines equal to the name's timestamp.
        If String.IsNullOrEmpty(_cadFileName) = True Then
            _creationDate = Now
            _cadFileName = CreateCadFileName()
        End If
        ' The content is rebuilt on every save, so checkbox changes made after an earlier save
        ' reach the file.
        Dim fileString As String = CreateCadFile(_creationDate)
        pfad = CreateCadFilePath()
        ' The checksum is computed over the text and salted with the file name, so the same
        ' content under another name gives a different value.
        Dim CheckSum As Nova.Utility.CheckSum.TextCheckSum = Nova.Utility.CheckSum.TextCheckSum.FromText(fileString)

        CheckSum.SaltedCheckSum = True
        CheckSum.SaltedValue = _cadFileName
        ' The key text begins with a line break and ends with the "#" separator, in the same
        ' "key#value" line style used throughout the request file.
        CheckSum.CheckSumKey = vbCrLf + "Hash: Code" + space
        Dim correctFileContent As String = CheckSum.GetRawDataWithCheckSum

        SaveFile(pfad, correctFileContent)
        ' Now that _cadFileName is set, the text box shows the full file path.
        SetCadFilePath()

    End Sub

    ''' <summary>
    ''' The dialog opens at the current folder. On OK, the file name is cleared so the next save
    ''' creates a new file in the new folder, not a path made from the old name.
    ''' </summary>
    Private Sub OrdnerAuswahlButton_Click(sender As Object, e As EventArgs) Handles OrdnerAuswahlButton.Click
        Cursor.Current = Cursors.WaitCursor
        Using fbdSuche
            fbdSuche.RootFolder = System.Environment.SpecialFolder.Desktop
            fbdSuche.SelectedPath = _cadFilePath
            If fbdSuche.ShowDialog(Me) = DialogResult.OK Then
                _cadFilePath = fbdSuche.SelectedPath
                _cadFileName = ""
                SetCadFilePath()
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was shown modally; Closed then stores the
    ''' folder.
    ''' </summary>
    Private Sub SchliessenButton_Click(sender As Object, e As EventArgs) Handles SchliessenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The path box must have focus and all text selected before the keystroke is sent, because
    ''' SendKeys sends to the control that has focus.
    ''' </summary>
    Private Sub KopierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KopierenToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        CadFilePathTextBox.Focus()
        CadFilePathTextBox.SelectAll()
        SendKeys.Send("^+C")
    End Sub

    ''' <summary>
    ''' One handler for all five format checkboxes re-evaluates whether saving is allowed.
    ''' </summary>
    Private Sub CheckBoxen_CheckedChanged(sender As Object, e As EventArgs) Handles StepCheckBox.CheckedChanged, PdfCheckBox.CheckedChanged, IgesCheckBox.CheckedChanged, DxfCheckBox.CheckedChanged, DwgCheckBox.CheckedChanged
        Cursor.Current = Cursors.WaitCursor
        ChackCadGenerierungAllowed()
    End Sub

#End Region

#Region "Generierung CAD Anforderungsdatei"

    ''' <summary>
    ''' Joins the folder, with a directory separator added by AddDirSep, and the current file name;
    ''' with no name yet the result is the folder alone.
    ''' </summary>
    Private Function CreateCadFilePath() As String
        CreateCadFilePath = Nova.Tools.AddDirSep(_cadFilePath) & _cadFileName
    End Function


    ''' <summary>
    ''' Pattern: a 14-digit timestamp from year to second, an underscore, a random number from 0 to
    ''' 100000 (Next excludes its upper bound 100001), and ".txt", for example "&lt;14
    ''' digits&gt;_4711.txt". _creationDate must be set before this call.
    ''' </summary>
    Private Function CreateCadFileName() As String
        Dim rand As New Random
        Dim zufallszahl As New Integer
        zufallszahl = rand.Next(0, 100001)
        CreateCadFileName = _creationDate.ToString("yyyyMMddHHmmss", _deutscheCultureInfo) & "_" & zufallszahl.ToString & ".txt"
    End Function

    ''' <summary>
    ''' Builds the whole request as "key#value" lines, separated by CRLF, grouped into sections with
    ''' blank lines between them.
    ''' </summary>
    Private Function CreateCadFile(datum As Date) As String

        Dim myObj As String
        Dim Ausgabe As String

        ' Finds the language code for the current interface language and, below, its English name
        ' for the "Documentation: Language" line.
        Dim v_pr = gApp.Language.TwoLetterIsoLanguageName
        Dim l = Repositories.Repositories.Current.DropDownsRepository.GetLanguages(v_pr)
        Dim v_SprachCode = l.Single(Function(x) x.LngID = v_pr).SprachCode

        Dim SprachAus As String
        ' The interface language is switched to English only to read that one text. Finally
        ' restores it even if the lookup throws, so the Documentation texts below are in the
        ' user's language.
        Try
            gApp.Language.TwoLetterIsoLanguageName = "EN"
            SprachAus = gApp.Language.Text(v_SprachCode)
        Finally
            gApp.Language.TwoLetterIsoLanguageName = v_pr
        End Try

        ' Time uses the 24-hour format HH:mm:ss; year, month and day go on separate lines without
        ' leading zeros.
        myObj = "Time#" & datum.ToString("HH:mm:ss", _deutscheCultureInfo) & vbCrLf
        myObj = myObj & "Year#" & datum.Year.ToString(_deutscheCultureInfo) & vbCrLf
        myObj = myObj & "Month#" & datum.Month.ToString(_deutscheCultureInfo) & vbCrLf
        myObj = myObj & "Day#" & datum.Day.ToString(_deutscheCultureInfo) & vbCrLf & vbCrLf

        myObj = myObj & "Source#NORROVIO" & vbCrLf & vbCrLf

        Dim orderGearBox = Me.Getriebe
        myObj = myObj + "Gearbox: " & vbCrLf
        myObj = myObj & "Gearbox: Code#" & _produktschluessel & vbCrLf
        myObj = myObj & "Gearbox: Series#" & orderGearBox.Serie & vbCrLf
        ' The format "000" pads to three digits, so frame size 7 is written as "007" and ratio 10
        ' as "010".
        myObj = myObj & "Gearbox: Frame size#" & orderGearBox.Baugroesse.ToString("000") & vbCrLf
        myObj = myObj & "Gearbox: Ratio#" & orderGearBox.Uebersetzung.ToString("000") & vbCrLf
        myObj = myObj & "Gearbox: Torsional backlash#" & orderGearBox.OP_Ver & vbCrLf
        myObj = myObj & "Gearbox: Lubrication#" & orderGearBox.OP_S & vbCrLf
        myObj = myObj & "Gearbox: Surface#" & orderGearBox.OP_Obf & vbCrLf
        myObj = myObj & "Gearbox: Output shaft design#" & orderGearBox.OP_AbW.ToStringFast & vbCrLf
        myObj = myObj & "Gearbox: Output flange design#" & orderGearBox.OP_AbF & vbCrLf
        myObj = myObj & "Gearbox: Input system#" & orderGearBox.OP_AntrSys & vbCrLf
        myObj = myObj & "Gearbox: Clamping system diameter input#" & orderGearBox.OP_Spa & vbCrLf
        myObj = myObj & "Gearbox: Input design#" & orderGearBox.OP_An & vbCrLf & vbCrLf

        ' SingleOrDefault gives Nothing when there is no RitzelAuswahl and throws when there are
        ' several. The pinion sections need both the selection and its Ritzel to be set.
        Dim ritzel = Me.Zubehoer.OfType(Of UI.Ritzel.RitzelAuswahl).SingleOrDefault()
        Dim hasRitzel = (ritzel IsNot Nothing AndAlso ritzel.Ritzel IsNot Nothing)
        If hasRitzel = True Then
            myObj = myObj + "Pinion: " & vbCrLf
            myObj = myObj & $"Pinion: Pinion type{"#"}{ritzel.Ritzel.Ritzel_Typ}" & vbCrLf
            myObj = myObj & $"Pinion: ISO-Interface{"#"}{ritzel.Ritzel.Schnittstelle_Ritzel}" & vbCrLf
            myObj = myObj & $"Pinion: Module{"#"}{ritzel.Ritzel.Modul}" & vbCrLf
            myObj = myObj & $"Pinion: Number of teeth{"#"}{ritzel.Ritzel.Zaehnezahl}" & vbCrLf
            myObj = myObj & $"Pinion: Helix angle{"#"}{ritzel.Ritzel.Schraegungswinkel}" & vbCrLf
            myObj = myObj & $"Pinion: Addendum modification coefficient{"#"}{ritzel.Ritzel.Profilverschiebung}" & vbCrLf & vbCrLf
        End If

        ' This section repeats the gearbox options as localized text. Each resource key is a
        ' prefix plus the option's code, so an OP_S value X is looked up as "Pkey_OPS_X".
        myObj = myObj & "Documentation:" & vbCrLf
        myObj = myObj + "Documentation: Language#" & SprachAus & vbCrLf
        myObj = myObj & "Documentation: Series#" & gApp.Language.Text("Regelstrecke_Baureihe") & " " & Me.Getriebe.Serie & vbCrLf
        myObj = myObj & "Documentation: Frame size#" & gApp.Language.Text("Regelstrecke_GetriebeBaugröße") & " " & Me.Getriebe.Baugroesse.ToString("000") & vbCrLf
        myObj = myObj & "Documentation: Ratio#" & gApp.Language.Text("Regelstrecke_GetriebeÜbersetzung") & " " & Me.Getriebe.Uebersetzung.ToString("000") & vbCrLf
        myObj = myObj & "Documentation: Torsional backlash#" & gApp.Language.Text($"Pkey_OPVer_{Me.Getriebe.OP_Ver}") & vbCrLf
        myObj = myObj & "Documentation: Lubrication#" & gApp.Language.Text($"Pkey_OPS_{Me.Getriebe.OP_S}") & vbCrLf
        myObj = myObj & "Documentation: Surface#" & gApp.Language.Text($"Pkey_OPOb_{Me.Getriebe.OP_Obf}") & vbCrLf
        myObj = myObj & "Documentation: Output shaft design#" & gApp.Language.Text($"Pkey_OPAbW_{Me.Getriebe.OP_AbW.ToStringFast}") & vbCrLf
        myObj = myObj & "Documentation: Output flange design#" & gApp.Language.Text($"Pkey_OPAbF_{Me.Getriebe.OP_AbF}") & vbCrLf
        myObj = myObj & "Documentation: Input system#" & gApp.Language.Text($"Pkey_OPAntrSys_{Me.Getriebe.OP_AntrSys}") & vbCrLf
        myObj = myObj & "Documentation: Clamping system diameter input#" & gApp.Language.Text($"Pkey_OPSpann_{Me.Getriebe.OP_Spa}") & vbCrLf
        myObj = myObj & "Documentation: Input design#" & gApp.Language.Text($"Pkey_OPAn_{Me.Getriebe.OP_An}") & vbCrLf

        ' Adds localized pinion type, module, number of teeth, and a straight or helical gearing
        ' text taken from the helix angle.
        If hasRitzel = True Then
            myObj = myObj & $"Documentation: Pinion type{"#"}{ritzel.Ritzel.Ritzel_Typ} {GetPinionTypeText(ritzel.Ritzel)}" & vbCrLf
            myObj = myObj & $"Documentation: Module{"#"}{gApp.Language.Text("Regelstrecke_Ritzel_Modul")} {ritzel.Ritzel.Modul}" & vbCrLf
            myObj = myObj & $"Documentation: Number of teeth{"#"}{gApp.Language.Text("Regelstrecke_Ritzel_Zaehnezahl")} {ritzel.Ritzel.Zaehnezahl}" & vbCrLf
            myObj = myObj & $"Documentation: Helix angle{"#"}{GetVerzahntesRitzelText(ritzel.Ritzel)}" & vbCrLf
        End If

        myObj = myObj & vbCrLf
        orderGearBox = Nothing

        myObj = myObj & "Data:" & vbCrLf
        ' A salutation line is written only for the codes "1" and "2"; any other value leaves the
        ' line out.
        Select Case _license.Anrede
            Case "1"
                myObj = myObj & "Data: Salutation#Mr." & vbCrLf
            Case "2"
                myObj = myObj & "Data: Salutation#Mrs." & vbCrLf
        End Select
        myObj = myObj & "Data: Company#" & _license.Firma & vbCrLf
        myObj = myObj & "Data: First name#" & _license.Vorname & vbCrLf
        myObj = myObj & "Data: Last name#" & _license.Nachname & vbCrLf
        myObj = myObj & "Data: Email#" & _license.EMail & vbCrLf
        myObj = myObj & "Data: ZIP#" & _license.PLZ & vbCrLf
        myObj = myObj & "Data: City#" & _license.Ort & vbCrLf
        ' The country name is in German when the interface language is DE, otherwise in English.
        myObj = myObj & "Data: Country#" & GetLandName(_license.LandID, (v_pr = "DE")) & vbCrLf & vbCrLf

        myObj = myObj & "Output:" & vbCrLf
        ' Each format gets "Yes" or "No" from its checkbox, independent of the others.
        myObj = myObj & "Output: PDF#" & CadFormatAusgabe(PdfCheckBox) & vbCrLf
        myObj = myObj & "Output: DXF#" & CadFormatAusgabe(DxfCheckBox) & vbCrLf
        myObj = myObj & "Output: STEP#" & CadFormatAusgabe(StepCheckBox) & vbCrLf
        myObj = myObj & "Output: IGES#" & CadFormatAusgabe(IgesCheckBox) & vbCrLf
        myObj = myObj & "Output: DWG#" & CadFormatAusgabe(DwgCheckBox) & vbCrLf & vbCrLf

        myObj = myObj & "Motor:" & vbCrLf
        ' Always written as "Yes"; the following lines read Motor directly, so it must be set.
        myObj = myObj & "Motor: Selected?#Yes" & vbCrLf

        Dim orderMotor As DriveControl.Entities.Motor = Me.Motor

        myObj = myObj & "Motor: Manufacturer#" & orderMotor.Hersteller & vbCrLf
        myObj = myObj & "Motor: Series#" & orderMotor.Baureihe & vbCrLf
        myObj = myObj & "Motor: Basic type#" & orderMotor.GrundTyp & vbCrLf
        myObj = myObj & "Motor: Special type#" & orderMotor.SpezialTyp & vbCrLf
        myObj = myObj & "Motor: Shaft diameter#" & orderMotor.DMotorwelle & vbCrLf
        myObj = myObj & "Motor: Shaft length#" & orderMotor.Motorwellenlänge & vbCrLf
        myObj = myObj & "Motor: Centering diameter#" & orderMotor.DZentrierbund & vbCrLf
        ' Because + binds tighter than &, Zentrierbundlänge + Zentrierbundansatz is evaluated
        ' before the result is joined to the text.
        myObj = myObj & "Motor: Centering length#" & orderMotor.Zentrierbundlänge + orderMotor.Zentrierbundansatz & vbCrLf
        myObj = myObj & "Motor: Pitch circle diameter#" & orderMotor.DLochkreis & vbCrLf
        myObj = myObj & "Motor: Flange type#" & orderMotor.Flanschtyp & vbCrLf
        myObj = myObj & "Motor: Mounting thread#" & orderMotor.GewindeMotormontageText & vbCrLf & vbCrLf

        ' The adapter flange is found by the Identnummer held in AdapterplattenManager. If nothing
        ' matches, the whole "Motor-flange" section is left out; several matches make
        ' SingleOrDefault throw.
        Dim identnummer As Long = AdapterplattenManager.Identnummer
        Dim myMotoranpassungFlansch = Repositories.Repositories.Current.MotorRepository.GetMotoranpassungFlanschListe.SingleOrDefault(Function(f) f.Identnummer = identnummer)

        If myMotoranpassungFlansch IsNot Nothing Then
            myObj = myObj & "Motor-flange:" & vbCrLf
            myObj = myObj & "Motor-flange: Shaft length#" & myMotoranpassungFlansch.WL_Motorflansch & vbCrLf
            myObj = myObj & "Motor-flange: Centering diameter input#" & myMotoranpassungFlansch.Zentrierdurchmesser_Motorflansch & vbCrLf
            myObj = myObj & "Motor-flange: Centering depth input#" & myMotoranpassungFlansch.Zentrierlaenge_Motorflansch & vbCrLf
            myObj = myObj & "Motor-flange: Pitch circle diameter input#" & myMotoranpassungFlansch.Lochkreisdurchmesser_Motorflansch & vbCrLf
            myObj = myObj & "Motor-flange: Flange type#" & myMotoranpassungFlansch.Ausfuehrung_Motorflansch & vbCrLf
            myObj = myObj & "Motor-flange: Mounting thread#" & myMotoranpassungFlansch.Gewindedurchmesser & vbCrLf
            myObj = myObj & "Motor-flange: Thread depth#" & myMotoranpassungFlansch.Gewindetiefe & vbCrLf
            myObj = myObj & "Motor-flange: Motor flange length#" & myMotoranpassungFlansch.Gesamtbreite & vbCrLf
            myObj = myObj & "Motor-flange: Diagonal dimension input#" & myMotoranpassungFlansch.Eckendurchmesser & vbCrLf
            myObj = myObj & "Motor-flange: Flange cross section input#" & myMotoranpassungFlansch.Quadratmaß & vbCrLf
            myObj = myObj & "Motor-flange: Article number#" & myMotoranpassungFlansch.Identnummer & vbCrLf & vbCrLf
        End If

        orderMotor = Nothing

        ' The mass is calculated from the gearbox and motor together, then rounded by the
        ' number-format manager before it is written.
        Dim gewicht As Double = ZahlenformatManager.GetEingabezahlGerundet(NORROVIO.Calc.Core.KalkulationsKern.BerechneMasse(Getriebe, Motor))
        myObj = myObj & "Technical Values:" & vbCrLf
        myObj = myObj & $"Technical Values: Gearbox weight{"#"}{gewicht}" & vbCrLf & vbCrLf

        ' The sales-contact section is fixed text and does not depend on any selection.
        myObj = myObj & "Sales-Contact: " & vbCrLf
        myObj = myObj & "Sales-Contact: Name#" & vbCrLf
        myObj = myObj & "Sales-Contact: Address#" & vbCrLf
        myObj = myObj & "Sales-Contact: Country#Deutschland" & vbCrLf
        myObj = myObj & "Sales-Contact: Phone#" & " 0049 555-0100-0" & vbCrLf
        myObj = myObj & "Sales-Contact: Fax#00 49 555 0100-2999" & vbCrLf
        myObj = myObj & "Sales-Contact: Email#norrovio@fensania.example" & vbCrLf
        Ausgabe = myObj
        Return (Ausgabe)
    End Function

    ''' <summary>
    ''' Reads the English and German names of one country; an ID with no row gives an empty string,
    ''' which leaves the Country line empty.
    ''' </summary>
    Private Function GetLandName(countryId As String, istDeutsch As Boolean) As String
        Dim SQLStatement As String

        SQLStatement = "SELECT Englisch, Deutsch 
						  FROM LaenderListe 
						  WHERE LandID = @CountryID"
        Using oCMD As IDbCommand = gApp.DataFactory.GetCommand(SQLStatement, "@CountryID", countryId)
            Dim row As DataRow = gApp.DataFactory.GetFirstDataRow(oCMD)
            If row Is Nothing Then
                Return ""
            End If
            If istDeutsch Then
                Return row.Field(Of String)("Deutsch")
            Else
                Return row.Field(Of String)("Englisch")
            End If

        End Using
    End Function

    ''' <summary>
    ''' Turns a checkbox state into the "Yes"/"No" values used in the Output section.
    ''' </summary>
    Private Function CadFormatAusgabe(ByVal chkBox As CheckBox) As String
        If chkBox.Checked = True Then
            CadFormatAusgabe = "Yes"
        Else
            CadFormatAusgabe = "No"
        End If
    End Function

    ''' <summary>
    ''' DirectoryExists also returns False for an empty or invalid path, so such paths end up in the
    ''' "folder does not exist" message.
    ''' </summary>
    Private Function CadFilesPathExists() As Boolean
        If Not FileIO.FileSystem.DirectoryExists(_cadFilePath) Then
            Return (False)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' The resource key is built from the pinion type code, in the same way as the Pkey_ gearbox
    ''' texts.
    ''' </summary>
    Private Function GetPinionTypeText(ritzel As NORROVIO.DriveControl.Entities.Ritzel) As String
        Return gApp.Language.Text($"Regelstrecke_Ritzel_PinionType_{ritzel.Ritzel_Typ}")
    End Function

    ''' <summary>
    ''' Only an angle of exactly 0.0 counts as straight gearing; any other value, including a very
    ''' small one, gives the helical text.
    ''' </summary>
    Private Function GetVerzahntesRitzelText(ritzel As NORROVIO.DriveControl.Entities.Ritzel) As String
        If ritzel.Schraegungswinkel = 0.0 Then
            Return gApp.Language.Text("Regelstrecke_Ritzel_Geradverzahnt")
        Else
            Return gApp.Language.Text("Regelstrecke_Ritzel_Schraegverzahnt")
        End If
    End Function
#End Region

End Class
End Namespace
