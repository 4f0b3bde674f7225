' Dialog that derives a force application point from the distance m and the shaft length L4,
' prefilling both from the Getriebe's output data when that data exists. The constructor builds
' the controls with _changeIntern raised, then either prefills the inputs or makes them editable.
' It then computes once and picks the picture by whether the Getriebe has a flange shaft. Each
' later edit of either input reruns Berechne through the ValueChanged handler, and
' KraftAngriffsPunkt exposes the computed value.
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Rechner

Namespace UI.Rechner
Public Class KraftangriffspunktRechner

    Private ReadOnly _getriebe As Entities.Getriebe

    Public Sub New(getriebe As Entities.Getriebe)
        _getriebe = getriebe

        ' The previous flag value is saved and restored in Finally, so nesting with
        ' TechnischeWerteInstanzieren cannot clear the flag early. Each ValueChanged raised during
        ' setup is ignored.
        Dim tmpChange As Boolean = _changeIntern
        Try
            _changeIntern = True

            InitializeComponent()

            SetTranslations()
            TechnischeWerteInstanzieren()
        Finally
            _changeIntern = tmpChange
        End Try


        ' The inputs stay read-only unless prefilling failed, so the user can only type values
        ' when none are known.
        If VorbelegenFallsMoeglich() = False Then
            Wellenlaenge_L4_TechnischerWert.ReadOnly = False
            Abstand_m_TechnischerWert.ReadOnly = False
        End If

        ' Runs unconditionally, so the result and the apply button's state are set even when the
        ' inputs are still empty.
        Berechne()

        If getriebe?.HatFlanschWelle = True Then
            MittigerKraftangriffPictureBox.Image = My.Resources.Res_Rechner.Kraftrechner_Halbe_Wellenlaenge_Flansch
        Else
            MittigerKraftangriffPictureBox.Image = My.Resources.Res_Rechner.Kraftrechner_Halbe_Wellenlaenge
        End If

    End Sub

#Region "Public Members"

    Public ReadOnly Property KraftAngriffsPunkt As Double
        Get
            Return KraftangriffspunktTechnischerWert.KalkWert
        End Get
    End Property

#End Region

#Region "Private Methods"

    Private Sub Berechne()
        ' The result is always stored in KraftangriffspunktTechnischerWert, so KraftAngriffsPunkt
        ' reads back exactly this value.
        KraftangriffspunktTechnischerWert.KalkWert = RechnerLogikModul.BerechneKraftangriffspunktRechnerAngriffspunkt(Abstand_m_TechnischerWert.KalkWert, Wellenlaenge_L4_TechnischerWert.KalkWert, True)

        ' Apply is enabled only for a positive result that RechnerLogikModul also accepts against
        ' the Getriebe. A zero or negative result keeps it disabled.
        UebernehmenRadButton.Enabled = KraftAngriffsPunkt > 0 AndAlso RechnerLogikModul.VerleicheKraftangriffspunktMitGetriebe(_getriebe, KraftAngriffsPunkt).Value

    End Sub
    Private Function VorbelegenFallsMoeglich() As Boolean

        ' Returns False when _getriebe is Nothing as well, because the null-conditional yields
        ' Nothing.
        If _getriebe?.FensaniaGetriebe.GetriebeAbtrieb Is Nothing Then
            Return False
        End If

        With _getriebe.FensaniaGetriebe.GetriebeAbtrieb

            Dim tmpChange = _changeIntern
            Try
                ' Only the m assignment is shielded from the handler. The L4 assignment below
                ' happens with the flag restored, so any ValueChanged it raises sees both values
                ' already set.
                _changeIntern = True
                Abstand_m_TechnischerWert.Wert(Einheiten.Einheitensystem.Instance.LaengeMM) = .Abtrieb_l3 - .Abtrieb_l4 ' L3 - L4
            Finally
                _changeIntern = tmpChange
            End Try

            ' The catalogue gives l3 and l4 in mm. For example, l3 = 120 and l4 = 80 give m = 40 mm
            ' and L4 = 80 mm.
            Wellenlaenge_L4_TechnischerWert.Wert(Einheiten.Einheitensystem.Instance.LaengeMM) = .Abtrieb_l4 'L4
        End With

        Return True

    End Function

    Private Sub TechnischeWerteInstanzieren()
        Dim tmpChange As Boolean = _changeIntern
        Try
            ' All three values start empty in the default length unit. This happens before
            ' VorbelegenFallsMoeglich writes values in mm.
            _changeIntern = True

            Abstand_m_TechnischerWert.InitialisiereLeerUndMitStandardEinheit(DriveControl.Einheiten.Maß.Länge)
            Wellenlaenge_L4_TechnischerWert.InitialisiereLeerUndMitStandardEinheit(DriveControl.Einheiten.Maß.Länge)
            KraftangriffspunktTechnischerWert.InitialisiereLeerUndMitStandardEinheit(DriveControl.Einheiten.Maß.Länge)

        Finally
            _changeIntern = tmpChange
        End Try

    End Sub

    Private Sub SetTranslations()
        Me.Text = gApp.Language.Text("norrovio_FARechner")
        ScreenTipExtender.SetScreenTipTextCode(Wellenlaenge_L4_TechnischerWert, "norrovio_FAR_L4")
        ScreenTipExtender.SetScreenTipTextCode(Abstand_m_TechnischerWert, "norrovio_FAR_m")
        ScreenTipExtender.SetScreenTipTextCode(KraftangriffspunktTechnischerWert, "norrovio_FAR_AX")

        MittigerKraftangriffRadLabel.Text = gApp.Language.Text("NORROVIO_FAR_Berechnung_L4_m")
        UebernehmenRadButton.Text = gApp.Language.Text("norrovio_cmdApply")
        AbbrechenRadButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")

    End Sub

    Private Sub AbbrechenRadButton_Click(sender As Object, e As System.EventArgs) Handles AbbrechenRadButton.Click
        ' Abort, not Cancel, signals that the dialog was dismissed without applying.
        Me.DialogResult = DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub UebernehmenRadButton_Click(sender As Object, e As System.EventArgs) Handles UebernehmenRadButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Pending edits are ended before OK is set and the form closes.
        Me.EndEdit()

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Shared _gemerkteWerte As Double()
    ''' <summary>
    ''' While True, TechnischerEingabeWert_ValueChanged returns at once. Programmatic value changes
    ''' use this to avoid recomputing.
    ''' </summary>
    Private _changeIntern As Boolean

    Private Sub TechnischerEingabeWert_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles Wellenlaenge_L4_TechnischerWert.ValueChanged, Abstand_m_TechnischerWert.ValueChanged
        If _changeIntern Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        ' If either input is zero, the calculation is skipped and the apply button is disabled,
        ' since the previous result no longer matches the inputs.
        If Abstand_m_TechnischerWert.Wert = 0 OrElse Wellenlaenge_L4_TechnischerWert.Wert = 0 Then
            UebernehmenRadButton.Enabled = False
            Exit Sub
        End If

        ' Reached only when both inputs are non-zero. Berechne may still disable apply if the
        ' result fails its checks.
        Berechne()

    End Sub

#End Region

    Private Sub KraftangriffspunktRechner_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon
    End Sub
End Class
End Namespace
