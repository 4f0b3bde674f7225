' Dialog that splits a force into radial and axial components for a given angle. Changing the
' force or angle input recalculates both outputs. Apply stores the inputs in a shared field, so
' the next dialog opens with them. After an OK result the caller reads the RadialKraft and
' AxialKraft properties.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Rechner

Namespace UI.Rechner
Public Class KraftzerlegungsRechner


    ''' <summary>
    ''' Shared by every instance of the dialog: element 0 is the force and element 1 is the angle.
    ''' Only Apply writes it, so closing with Cancel leaves the previous input in place.
    ''' </summary>
    Private Shared _gemerkteEingabe() As Double

    Public Sub New(getriebe As DriveControl.Entities.Getriebe)
        MyBase.New()
        InitializeComponent()
        SetTranslations()

        InitialisiereTechnischeWerte()

        ' This has to run after InitialisiereTechnischeWerte, because the fields start out empty
        ' and would otherwise overwrite the restored values.
        If _gemerkteEingabe IsNot Nothing Then
            KraftTechnischerWert.KalkWert = _gemerkteEingabe(0)
            WinkelTechnischerWert.KalkWert = _gemerkteEingabe(1)
        End If

        ' If getriebe is Nothing, the null-conditional returns Nothing, which If treats as False,
        ' so the sketch without the flange is shown.
        If getriebe?.HatFlanschWelle Then
            SkizzePictureBox.Image = My.Resources.Res_Rechner.Kraftrechner_Resultierende_Kraft_Flansch
        Else
            SkizzePictureBox.Image = My.Resources.Res_Rechner.Kraftrechner_Resultierende_Kraft
        End If

    End Sub


    ''' <summary>
    ''' Meaningful to the caller only after the dialog returns OK.
    ''' </summary>
    Public ReadOnly Property RadialKraft() As Double
        Get
            Return RadialKraftTechnischerWert.KalkWert
        End Get
    End Property

    Public ReadOnly Property AxialKraft() As Double
        Get
            Return AxialKraftTechnischerWert.KalkWert
        End Get
    End Property


    Private Sub Berechne()
        ' The calculation returns an array in which index 0 is the axial part and index 1 is the
        ' radial part.
        Dim kraftzerlegung = RechnerLogikModul.BerechneKraftzerlegungZuWinkel(KraftTechnischerWert.KalkWert, WinkelTechnischerWert.KalkWert)

        RadialKraftTechnischerWert.KalkWert = kraftzerlegung(1)
        AxialKraftTechnischerWert.KalkWert = kraftzerlegung(0)
        ' Apply stays disabled unless at least one component is strictly positive.
        UebernehmenRadButton.Enabled = RadialKraftTechnischerWert.KalkWert > 0 OrElse AxialKraftTechnischerWert.KalkWert > 0
    End Sub

#Region "Init Screen"

    Private Sub SetTranslations()
        ScreenTipExtender.SetScreenTipTextCode(AxialKraftTechnischerWert, "norrovio_Axialkraft")
        ScreenTipExtender.SetScreenTipTextCode(RadialKraftTechnischerWert, "norrovio_Radialkraft")
        ScreenTipExtender.SetScreenTipTextCode(WinkelTechnischerWert, "Maß_Winkel")
        ScreenTipExtender.SetScreenTipTextCode(KraftTechnischerWert, "Maß_Kraft")

        Me.Text = Main.gApp.Language.Text("NORROVIO_KraftzerlegungsRechner")
        UebernehmenRadButton.Text = Main.gApp.Language.Text("norrovio_cmdApply")
        AbbrechenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Sub InitialisiereTechnischeWerte()
        KraftTechnischerWert.InitialisiereLeerUndMitStandardEinheit(DriveControl.Einheiten.Maß.Kraft)
        WinkelTechnischerWert.InitialisiereLeerUndMitStandardEinheit(DriveControl.Einheiten.Maß.Winkel)
        RadialKraftTechnischerWert.InitialisiereLeerUndMitStandardEinheit(DriveControl.Einheiten.Maß.Kraft)
        AxialKraftTechnischerWert.InitialisiereLeerUndMitStandardEinheit(DriveControl.Einheiten.Maß.Kraft)
    End Sub

    Private Sub EingabeTechnischerWert_ValueChanged(sender As Object, e As EventArgs) Handles KraftTechnischerWert.ValueChanged, WinkelTechnischerWert.ValueChanged
        ' A zero force is calculated too, so its zero results disable Apply.
        Cursor.Current = Cursors.WaitCursor
        Berechne()
    End Sub

#End Region

#Region "UI Events"

    Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles AbbrechenRadButton.Click

        ' Returns Abort rather than Cancel, so a caller that tests only for OK treats this as not
        ' applied.
        DialogResult = System.Windows.Forms.DialogResult.Abort
        Close()

    End Sub


    Private Sub UebernehmenRadButton_Click(sender As Object, e As EventArgs) Handles UebernehmenRadButton.Click

        DialogResult = System.Windows.Forms.DialogResult.OK
        ' The inputs are stored before closing, so the next dialog can restore them in its
        ' constructor.
        _gemerkteEingabe = {KraftTechnischerWert.KalkWert, WinkelTechnischerWert.KalkWert}
        Close()

    End Sub

    Private Sub KraftzerlegungsRechner_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        Me.SetDefaultIcon()

    End Sub


#End Region

End Class
End Namespace
