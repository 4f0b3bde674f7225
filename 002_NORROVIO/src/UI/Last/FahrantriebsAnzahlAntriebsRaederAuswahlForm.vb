' Shows a dialog where the user picks one drive-wheel configuration from seven radio buttons and
' hands back the chosen entry's FahrantriebTyp, Nr and Nrg. The caller sets those three
' properties, and NGVRadVerwenden, before showing the form. On Load, each button is tagged with
' its enum value and the button whose list entry matches the incoming values is pre-checked.
' Picture boxes check their button. A shared handler keeps only one button checked and updates the
' accept button. On accept, the checked button's tag is looked up in the list loaded by the
' constructor.
Imports Telerik.WinControls
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports NORROVIO.Lib.Last
Imports NORROVIO.My.Resources

Namespace UI.Last
Public Class FahrantriebsAnzahlAntriebsRaederAuswahlForm : Inherits NORROVIO.UI.Common.NorrovioForm

    ''' <summary>
    ''' FahrantriebTyp, Nr and Nrg serve as input for the preselection on Load and as the result
    ''' read by the caller after DialogResult.OK.
    ''' </summary>
    Public Property FahrantriebTyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp
    Public Property Nr As Integer
    Public Property Nrg As Integer
    ''' <summary>
    ''' Read only on Load; mecanum options are disabled only when this is True and
    ''' Main.gApp.IstNORROVIO45 also holds.
    ''' </summary>
    Public Property NGVRadVerwenden As Boolean
    Private ReadOnly _anzahlAntriebsRaederTypen As List(Of FahrantriebAnzahlAntriebsRaeder)
    ''' <summary>
    ''' Lazily filled cache behind RadRadioButtons. The CheckStateChanged handler reads this field
    ''' directly, so it relies on the property having filled it first; SetImageChecked does this
    ''' before it checks any button.
    ''' </summary>
    Private _alleRadRadioButtons As IEnumerable(Of RadRadioButton)
    Private _changeIntern As Boolean
    Private ReadOnly Property RadRadioButtons As IEnumerable(Of RadRadioButton)
        Get
            If _alleRadRadioButtons Is Nothing Then
                _alleRadRadioButtons = Me.FindAllControls(Of RadRadioButton)(True)
            End If
            Return _alleRadRadioButtons
        End Get
    End Property

    Public Sub New()

        InitializeComponent()
        ' Loaded once. It maps a tag to values on accept and maps incoming values to a tag on
        ' Load.
        _anzahlAntriebsRaederTypen = FahrantriebAnzahlAntriebsRaeder.GetFahrantriebAnzahlAntriebsRaeder()
    End Sub

    ''' <summary>
    ''' Tags must be assigned before SetImageChecked, which compares them. The accept button is
    ''' evaluated afterwards so that it reflects any preselection.
    ''' </summary>
    Private Sub BestellAnfrageForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.SetDefaultIcon()
        SetTranslations()
        InitRadRadioButtonTags()
        SetImageChecked()
        SetUebernehmenRadButtonEnabled()
        If Main.gApp.IstNORROVIO45 AndAlso NGVRadVerwenden Then
            DisableMecanumControls()
        End If
    End Sub

#Region "RadButton Clicks"
    Private Sub AbbrechenButton_Click(sender As System.Object, e As System.EventArgs) Handles AbbrechenButton.Click

        Cursor.Current = Cursors.WaitCursor
        ' Cancel leaves FahrantriebTyp, Nr and Nrg as the caller set them.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub UebernehmenRadButton_Click(sender As System.Object, e As System.EventArgs) Handles UebernehmenRadButton.Click

        Cursor.Current = Cursors.WaitCursor
        For Each rrb In RadRadioButtons
            If rrb.IsChecked Then
                ' The tag holds the enum value assigned in InitRadRadioButtonTags. Single throws
                ' if the list holds no entry, or more than one entry, for that value.
                Dim RadFahrantriebAnzahlAntriebsRaeder As FahrantriebAnzahlAntriebsRaeder = Me._anzahlAntriebsRaederTypen.Single(Function(ra) ra.FahrantriebAnzahlAntriebsraederTyp = CType(rrb.Tag, FahrantriebAnzahlAntriebsraederTyp))
                Me.Nr = RadFahrantriebAnzahlAntriebsRaeder.Nr
                Me.Nrg = RadFahrantriebAnzahlAntriebsRaeder.Nrg
                Me.FahrantriebTyp = RadFahrantriebAnzahlAntriebsRaeder.FahrantriebTyp
                ' OK tells the caller that the three properties now hold the selected
                ' configuration.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Return
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each picture box acts as a click target for its radio button; setting IsChecked fires the
    ''' shared CheckStateChanged handler.
    ''' </summary>
    Private Sub Direkt21PictureBox_Click(sender As Object, e As EventArgs) Handles Direkt21PictureBox.Click

        Cursor.Current = Cursors.WaitCursor

        Me.Direkt21RadRadioButton.IsChecked = True

    End Sub

    Private Sub Direkt22PictureBox_Click(sender As Object, e As EventArgs) Handles Direkt22PictureBox.Click

        Cursor.Current = Cursors.WaitCursor

        Me.Direkt22RadRadioButton.IsChecked = True
    End Sub

    Private Sub Direkt22bPictureBox_Click(sender As Object, e As EventArgs) Handles Direkt22bPictureBox.Click

        Cursor.Current = Cursors.WaitCursor
        Me.Direkt22bRadRadioButton.IsChecked = True
    End Sub

    Private Sub Direkt24PictureBox_Click(sender As Object, e As EventArgs) Handles Direkt24PictureBox.Click

        Cursor.Current = Cursors.WaitCursor
        Me.Direkt24RadRadioButton.IsChecked = True
    End Sub

    Private Sub Gefedert24PictureBox_Click(sender As Object, e As EventArgs) Handles Gefedert24PictureBox.Click

        Cursor.Current = Cursors.WaitCursor
        Me.Gefedert24RadRadioButton.IsChecked = True
    End Sub

    Private Sub MecanumLinks40PictureBox_Click(sender As Object, e As EventArgs) Handles MecanumLinks40PictureBox.Click

        Cursor.Current = Cursors.WaitCursor
        Me.MecanumLinks40RadRadioButton.IsChecked = True
    End Sub

    Private Sub MecanumRechts40PictureBox_Click(sender As Object, e As EventArgs) Handles MecanumRechts40PictureBox.Click

        Cursor.Current = Cursors.WaitCursor
        Me.MecanumRechts40RadRadioButton.IsChecked = True
    End Sub
#End Region

    ''' <summary>
    ''' One handler serves all seven buttons. It acts only when the sender became checked, so the
    ''' events raised when the others are unchecked here skip the loop and do not recurse.
    ''' </summary>
    Private Sub Direkt21RadRadioButton_CheckStateChanged(sender As Object, e As EventArgs) Handles Direkt21RadRadioButton.CheckStateChanged, MecanumLinks40RadRadioButton.CheckStateChanged, MecanumRechts40RadRadioButton.CheckStateChanged, Gefedert24RadRadioButton.CheckStateChanged, Direkt22RadRadioButton.CheckStateChanged, Direkt22bRadRadioButton.CheckStateChanged, Direkt24RadRadioButton.CheckStateChanged
        Dim rrb As RadRadioButton = CType(sender, RadRadioButton)

        If rrb.IsChecked Then
            For Each rd In _alleRadRadioButtons
                If rd.IsChecked AndAlso rd IsNot rrb Then
                    rd.IsChecked = False
                End If
            Next
            SetUebernehmenRadButtonEnabled()
        End If
    End Sub

    Private Sub SetUebernehmenRadButtonEnabled()
        ' With nothing preselected or clicked, accepting stays impossible until a button is
        ' checked.
        UebernehmenRadButton.Enabled = RadRadioButtons.Any(Function(r) r.IsChecked)
    End Sub

    Private Sub InitRadRadioButtonTags()
        Direkt21RadRadioButton.Tag = FahrantriebAnzahlAntriebsraederTyp.Direkt21
        Direkt22RadRadioButton.Tag = FahrantriebAnzahlAntriebsraederTyp.Direkt22
        Direkt22bRadRadioButton.Tag = FahrantriebAnzahlAntriebsraederTyp.Direkt22b
        Direkt24RadRadioButton.Tag = FahrantriebAnzahlAntriebsraederTyp.Direkt24
        Gefedert24RadRadioButton.Tag = FahrantriebAnzahlAntriebsraederTyp.Gefedert24
        MecanumLinks40RadRadioButton.Tag = FahrantriebAnzahlAntriebsraederTyp.MecanumLinks40
        MecanumRechts40RadRadioButton.Tag = FahrantriebAnzahlAntriebsraederTyp.MecanumRechts40
    End Sub

    ''' <summary>
    ''' Both the mecanum radio buttons and their picture boxes are disabled, so neither can select a
    ''' mecanum option. Labels and images are grayed to show this.
    ''' </summary>
    Private Sub DisableMecanumControls()
        MecanumLinks40RadRadioButton.Enabled = False
        MecanumRechts40RadRadioButton.Enabled = False
        MecanumLinks40PictureBox.Enabled = False
        MecanumRechts40PictureBox.Enabled = False
        MecanumLinksRadLabel.ForeColor = Color.Gray
        MecanumRechtsRadLabel.ForeColor = Color.Gray
        GrayscalePictureBoxImage(MecanumLinks40PictureBox)
        GrayscalePictureBoxImage(MecanumRechts40PictureBox)
    End Sub

    Private Sub GrayscalePictureBoxImage(pictureBox As NorrovioPictureBox)
        pictureBox.Image = pictureBox.Image.Manipulate(
            Sub(m)
                m.Grayscale()
                ' Brightness is raised by 10 percent and contrast is left unchanged after the
                ' grayscale conversion.
                m.BrightnessContrast(New ImageMagick.Percentage(10), New ImageMagick.Percentage(0))
            End Sub)
    End Sub

    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("norrovio_lblFan_AnzahlAntriebsraeder")
        UebernehmenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
        DirektRadLabel.Text = Main.gApp.Language.Text("norrovio_lblFan_TypAntrieb_Direkt")
        GefedertRadLabel.Text = Main.gApp.Language.Text("norrovio_lblFan_TypAntrieb_Gefedert")
        MecanumLinksRadLabel.Text = Main.gApp.Language.Text("norrovio_lblFan_TypAntrieb_MecanumLinks")
        MecanumRechtsRadLabel.Text = Main.gApp.Language.Text("norrovio_lblFan_TypAntrieb_MecanumRechts")
    End Sub

    Private Sub SetImageChecked()
        ' All three incoming values must match. If none matches, no button is checked and
        ' UebernehmenRadButton stays disabled.
        Dim ct = _anzahlAntriebsRaederTypen. _
                    FirstOrDefault(Function(a) a.FahrantriebTyp = FahrantriebTyp AndAlso a.Nr = Nr AndAlso a.Nrg = Nrg)

        If ct IsNot Nothing Then
            For Each rb In RadRadioButtons
                ' Example: if the matching entry's type is Direkt24, only Direkt24RadRadioButton,
                ' tagged Direkt24, passes this comparison and gets checked.
                If CInt(rb.Tag) = ct.FahrantriebAnzahlAntriebsraederTyp Then
                    rb.IsChecked = True
                End If
            Next
        End If
    End Sub

End Class
End Namespace
