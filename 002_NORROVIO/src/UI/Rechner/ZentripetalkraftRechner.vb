' A dialog that computes a centripetal force from load mass, vehicle mass, speed and a curve
' radius the user enters. The constructor keeps the three given values, and Load copies them into
' their input fields and sets the icon and translated texts. Each change of the radius recomputes
' the force into its output field. Apply copies that field into Zentripetalkraft and closes with
' OK, while Cancel closes with Cancel.
Imports NORROVIO.Extensions

Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.DriveControl.Einheiten
Namespace UI.Rechner
Public Class ZentripetalkraftRechner
    Private ReadOnly _masseLast As Double
    Private ReadOnly _masseFahrzeug As Double
    Private ReadOnly _geschwindigkeit As Double

    ''' <summary>
    ''' The values are only kept here and shown in Load, once the form's controls exist.
    ''' </summary>
    Sub New(masseLast As Double, masseFahrzeug As Double, geschwindigkeit As Double)

        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _masseLast = masseLast
        _masseFahrzeug = masseFahrzeug
        _geschwindigkeit = geschwindigkeit
    End Sub

    Private _zentripetalkraft As Double
    ''' <summary>
    ''' Only Apply sets this, so after Cancel it keeps its default of 0.
    ''' </summary>
    Public Property Zentripetalkraft As Double
        Get
            Return _zentripetalkraft
        End Get
        Private Set(value As Double)
            _zentripetalkraft = value
        End Set
    End Property

    Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles AbbrechenRadButton.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub UebernehmenRadButton_Click(sender As Object, e As EventArgs) Handles UebernehmenRadButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Takes whatever the force field holds, which only the radius handler recalculates.
        Zentripetalkraft = ZentripetalkraftTechnischerWert.KalkWert
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub KurvenradiusTechnischerWert_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles KurvenradiusTechnischerWert.ValueChanged
        Cursor.Current = Cursors.WaitCursor
        ' The radius is converted to meters with LaengeM before the calculation, and both masses
        ' are passed together as one array. Editing the mass or speed fields does not trigger a
        ' new result.
        ZentripetalkraftTechnischerWert.KalkWert = RechnerLogikModul.BerechneZentripetalkraft(GeschwindigkeitTechnischerWert.KalkWert, Einheitensystem.Instance.Umrechnen(KurvenradiusTechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeM, Maß.Länge).Wert, {MasseFahrzeugTechnischerWert.KalkWert, MasseLastTechnischerWert.KalkWert})
    End Sub

    ''' <summary>
    ''' Runs after the constructor has stored the values, so these fields always start from them.
    ''' </summary>
    Private Sub ZentripetalkraftRechner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MasseLastTechnischerWert.KalkWert = _masseLast
        MasseFahrzeugTechnischerWert.KalkWert = _masseFahrzeug
        GeschwindigkeitTechnischerWert.KalkWert = _geschwindigkeit

        Me.SetDefaultIcon

        SetTranslations()
    End Sub

    Private Sub SetTranslations()
        Me.Text = gApp.Language.Text("NORROVIO_ZentripetalkraftRechner")

        ScreenTipExtender.SetScreenTipTextCode(MasseFahrzeugTechnischerWert, NameOf(MasseFahrzeugTechnischerWert))
        ScreenTipExtender.SetScreenTipTextCode(MasseLastTechnischerWert, NameOf(MasseLastTechnischerWert))
        ScreenTipExtender.SetScreenTipTextCode(ZentripetalkraftTechnischerWert, NameOf(ZentripetalkraftTechnischerWert))
        ScreenTipExtender.SetScreenTipTextCode(GeschwindigkeitTechnischerWert, NameOf(GeschwindigkeitTechnischerWert))
        ScreenTipExtender.SetScreenTipTextCode(KurvenradiusTechnischerWert, NameOf(KurvenradiusTechnischerWert))

        UebernehmenRadButton.Text = gApp.Language.Text("NORROVIO_ButtonApply")
        AbbrechenRadButton.Text = gApp.Language.Text("NORROVIO_ButtonCancel")
    End Sub
End Class
End Namespace
