' Shows the file properties of the project held by Repositories.Current.ProjektRepository. The
' constructor puts the given file name into its label, and on Load every caption label gets
' localized text before ReadData fills the value labels. Creator and last-modifier details are
' shown side by side, each with a name built by License.GetFullName from salutation, title, first
' and last name.
Imports NORROVIO.DriveControl
Imports NORROVIO.Activation
Imports NORROVIO.Extensions

Namespace UI.Lizenzierung
Public Class ProjektInformationen

#Region " Constructor "
    Public Sub New(dateiName As String)

        InitializeComponent()

        ' The file name is set here rather than read from the project, and Load only sets the
        ' caption beside it, so this value stays as passed.
        Me.DateieNameLabel.Text = dateiName

    End Sub

#End Region

#Region " Load "

    Private Sub DokumentationRegelstrecke_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Main.gApp.Language.Text("NORROVIO_Dateieigenschaften", False)

        Me.SetDefaultIcon()

        Me.TitelLabel.Text = Main.gApp.Language.Text("norrovio_Dateiname")
        Me.InfoLabel.Text = Main.gApp.Language.Text("NORROVIO_Info")
        Me.ErstellerLabel.Text = Main.gApp.Language.Text("NORROVIO_Ersteller")
        Me.ErstellerFirmaLabel.Text = Main.gApp.Language.Text("norrovio_lblFirma")
        Me.ErstellDatumLabel.Text = Main.gApp.Language.Text("NORROVIO_ErstellDatum")
        Me.TelefonLabel.Text = Main.gApp.Language.Text("norrovio_lblTelefon")
        Me.EMailLabel.Text = Main.gApp.Language.Text("norrovio_lblEMail")

        Me.GeaendertAmLabel.Text = Main.gApp.Language.Text("NORROVIO_GeaendertAm")
        Me.GeaendertVonLabel.Text = Main.gApp.Language.Text("NORROVIO_GeaendertVon")
        Me.GeaendertFirmaLabel.Text = Main.gApp.Language.Text("norrovio_lblFirma")
        Me.GeaendertTelefonLabel.Text = Main.gApp.Language.Text("norrovio_lblTelefon")
        Me.GeaendertEmailLabel.Text = Main.gApp.Language.Text("norrovio_lblEMail")

        ' Values are read once per load, so the dialog does not follow later changes to the
        ' project while it is open.
        Me.ReadData()

    End Sub

#End Region

#Region " Methods "


    Private Sub ReadData()

        Dim projekt = Repositories.Repositories.Current.ProjektRepository.Projekt

        Me.ErstellerValueLabel.Text = License.GetFullName(projekt.ErstellAnrede, projekt.ErstellTitel, projekt.ErstellerVorname, projekt.ErstellerNachname)
        Me.ErstellerFirmaValueLabel.Text = projekt.ErstellerFirma

        ' Date.MinValue marks a creation date that was never recorded; it is shown as an empty
        ' label instead of the formatted year-1 date.
        If projekt.ErstellDatum = Date.MinValue Then
            Me.ErstellDatumValueLabel.Text = ""
        Else
            ' Uses the current culture's long date plus short time, separated by one space.
            Me.ErstellDatumValueLabel.Text = String.Format("{0} {1}", projekt.ErstellDatum.ToLongDateString, projekt.ErstellDatum.ToShortTimeString)
        End If

        Me.EMailValueLabel.Text = projekt.ErstellEMail
        Me.TelefonValueLabel.Text = projekt.ErstellTelefon

        ' Same rule as the creation date: Date.MinValue leaves the label empty.
        If projekt.GeaendertDatum = Date.MinValue Then
            Me.GeaendertAmValueLabel.Text = ""
        Else
            Me.GeaendertAmValueLabel.Text = String.Format("{0} {1}", projekt.GeaendertDatum.ToLongDateString, projekt.GeaendertDatum.ToShortTimeString)
        End If

        Me.GeaendertVonValueLabel.Text = License.GetFullName(projekt.GeaendertAnrede, projekt.GeaendertTitel, projekt.GeaendertVorname, projekt.GeaendertNachname)
        Me.GeaendertFirmaValueLabel.Text = projekt.GeaendertFirma

        Me.GeaendertEmailValueLabel.Text = projekt.GeaendertEMail
        Me.GeaendertTelefonValueLabel.Text = projekt.GeaendertTelefon

    End Sub


#End Region


End Class
End Namespace
