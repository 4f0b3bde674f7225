' A user control that edits a fixed set of numeric parameters. Each parameter is kept in a
' technical-value field, and a public Double property reads and writes that field's KalkWert
' directly. Several buttons open modal calculator dialogs. A result is written back into its field
' only when the dialog returns OK. The two inertia calculators also get and return a Gesamtsystem
' object, which the control keeps so the next opening starts from the last result. On Load the
' control sets default diameters and efficiency, and the efficiency is kept at no more than 100
' percent.
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.DriveControl.Extensions

Namespace UI.Verbindungselemente.Controls
Public Class Stirnradstufe
  Inherits Common.NorrovioControl

  ''' <summary>
  ''' Set once in the constructor. DesignMode alone is not reliable that early, so the
  ''' LicenseManager check also detects creation by the designer. The EtaProzent setter reads this
  ''' flag.
  ''' </summary>
  Private ReadOnly _isInDesignMode As Boolean
  Private _einbauOrt As DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementEinbauOrt
  ''' <summary>
  ''' Calculator state kept between dialog openings. It is Nothing until a caller assigns it or the
  ''' dialog first returns OK.
  ''' </summary>
  Private _MassenTraegheitGesamtsystemJM4 As [Lib].Rechner.Mtr.Gesamtsystem
  Private _MassenTraegheitGesamtsystemJM3 As [Lib].Rechner.Mtr.Gesamtsystem
  Private _Getriebe As DriveControl.Entities.Getriebe

  Public Sub New()

    ' This call is required by the designer.
    Call InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _isInDesignMode = Me.DesignMode OrElse System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime

  End Sub

  ''' <summary>
  ''' Cancelling leaves DM1 unchanged. The dialog is disposed at the end of the Using block, so its
  ''' result must be read inside it.
  ''' </summary>
  Private Sub BerechneDM4Button_Click(sender As Object, e As System.EventArgs) Handles BerechneDM4Button.Click
    Cursor.Current = Cursors.WaitCursor

    Using frm As New Rechner.TeilkreisRechner
      If frm.ShowDialog(Me) = DialogResult.OK Then
        Cursor.Current = Cursors.WaitCursor
        DM1_TechnischerWert.KalkWert = frm.Durchmesser
      End If
    End Using 'frm

  End Sub

  Private Sub BerchneDM3Button_Click(sender As Object, e As System.EventArgs) Handles BerchneDM3Button.Click
    Cursor.Current = Cursors.WaitCursor

    Using frm As New Rechner.TeilkreisRechner
      If frm.ShowDialog(Me) = DialogResult.OK Then
        Cursor.Current = Cursors.WaitCursor
        DM2_TechnischerWert.KalkWert = frm.Durchmesser
      End If
    End Using 'frm
  End Sub

  Private Sub BerechneJM4Button_Click(sender As Object, e As System.EventArgs) Handles BerechneJM4Button.Click
    Cursor.Current = Cursors.WaitCursor

    Using frm As New Rechner.MassentraegheitsRechner(False, True)
      ' Hands over the previous state, possibly Nothing. On OK the returned object replaces the
      ' stored one and its Traegheit becomes JM1.
      frm.GesamtSystem = MassenTraegheitGesamtsystemJM4

      If frm.ShowDialog(Me) = DialogResult.OK Then
        Cursor.Current = Cursors.WaitCursor
        MassenTraegheitGesamtsystemJM4 = frm.GesamtSystem
        JM1 = MassenTraegheitGesamtsystemJM4.Entity.Traegheit
      End If
    End Using 'frm
  End Sub

  Private Sub BerechneJM3Button_Click(sender As Object, e As System.EventArgs) Handles BerechneJM3Button.Click
    Cursor.Current = Cursors.WaitCursor

    Using frm As New Rechner.MassentraegheitsRechner(False, True)
      frm.GesamtSystem = MassenTraegheitGesamtsystemJM3
      If frm.ShowDialog(Me) = DialogResult.OK Then
        Cursor.Current = Cursors.WaitCursor
        MassenTraegheitGesamtsystemJM3 = frm.GesamtSystem
        JM2 = MassenTraegheitGesamtsystemJM3.Entity.Traegheit
      End If
    End Using 'frm
  End Sub

  Private Sub BerechneBetaButton_Click(sender As Object, e As System.EventArgs) Handles BerechneBetaButton.Click
    Cursor.Current = Cursors.WaitCursor

    Using frm As New Rechner.WinkelRechner
      ' Both value and unit are passed in and read back, so the unit picked in the dialog is kept
      ' on the field.
      frm.WinkelKalkWert = Beta_TechnischerWert.KalkWert
      frm.WinkelEinheit = Beta_TechnischerWert.Einheit
      If frm.ShowDialog(Me) = DialogResult.OK Then
        Cursor.Current = Cursors.WaitCursor
        Beta_TechnischerWert.KalkWert = frm.WinkelKalkWert
        Beta_TechnischerWert.Einheit = frm.WinkelEinheit
      End If
    End Using 'frm
  End Sub

  Private Sub BerechneAButton_Click(sender As Object, e As System.EventArgs) Handles BerechneAButton.Click
    Cursor.Current = Cursors.WaitCursor
    ' The dialog gets the Getriebe property as it stands, which is Nothing if no caller has set
    ' it.
    Using frm As New Rechner.KraftangriffspunktRechner(Getriebe)
      If frm.ShowDialog(Me) = DialogResult.OK Then
        Cursor.Current = Cursors.WaitCursor
        A_TechnischerWert.KalkWert = frm.KraftAngriffsPunkt
      End If
    End Using 'frm
  End Sub

  Private Sub Eta_TechnischerWert_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles Eta_TechnischerWert.ValueChanged
    ' Example: entering 120 percent sets EtaProzent to 100. If that write raises ValueChanged
    ' again, the second pass sees 100, which is not above 100, and stops.
    If EtaProzent > 100 Then EtaProzent = 100 'Wirkungsgrad darf maximal 100% betragen
  End Sub

  Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
    Cursor.Current = Cursors.WaitCursor
    ' Runs on Load, so DM1, DM2 or Eta values that a caller set before the control loads are
    ' overwritten with the defaults.
    SetStandardwerte()
  End Sub


#Region "Eigenschaften"

  Public Property EinbauOrt As DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementEinbauOrt
    Get
      Return _einbauOrt
    End Get
    Set(value As DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementEinbauOrt)
      _einbauOrt = value
      ' A and its button are shown only for GetriebeLast. Hiding them keeps the A value, and the A
      ' property still returns it.
      Dim isVisible = (value = DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementEinbauOrt.GetriebeLast)
      A_TechnischerWert.Visible = isVisible
      BerechneAButton.Visible = isVisible
    End Set
  End Property

  ''' <summary>
  ''' None of these properties has its own storage. The value lives only in the field's KalkWert.
  ''' </summary>
  Public Property DM1 As Double
    Get
      Return DM1_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      DM1_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property DM2 As Double
    Get
      Return DM2_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      DM2_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property JM1 As Double
    Get
      Return JM1_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      JM1_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property JM2 As Double
    Get
      Return JM2_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      JM2_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property C As Double
    Get
      Return C_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      C_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property Beta As Double
    Get
      Return Beta_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      Beta_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property TR As Double
    Get
      Return TR_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      TR_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property Eta As Double
    Get
      Return Eta_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      Eta_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property EtaProzent As Double
    Get
      ' Converts the stored technical value into the WirkungsgradProzent unit, so the getter
      ' always returns percent whatever unit the field shows.
      Dim etaUmgerechnet = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(Eta_TechnischerWert.TechnischerWert, DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, DriveControl.Einheiten.Maß.Wirkungsgrad)
      Return etaUmgerechnet.Wert
    End Get
    Set(value As Double)
      ' In design mode the setter does nothing, so the clamp and the defaults never reach the unit
      ' system in the designer.
      If _isInDesignMode Then Exit Property
      ' Wraps the input as a percent value, then ToKalkWert converts it to the calculation unit
      ' before it is stored. This is the reverse of the getter.
      Dim prozentWert As New DriveControl.Einheiten.TechnischerWert(value, DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, DriveControl.Einheiten.Maß.Wirkungsgrad)
      Dim etaKalk = prozentWert.ToKalkWert
      Eta_TechnischerWert.KalkWert = etaKalk.Wert
    End Set
  End Property

  Public Property S As Double
    Get
      Return S_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      S_TechnischerWert.KalkWert = value
    End Set
  End Property

  Public Property A As Double
    Get
      Return A_TechnischerWert.KalkWert
    End Get
    Set(value As Double)
      A_TechnischerWert.KalkWert = value
    End Set
  End Property

  ''' <summary>
  ''' Plain storage. Assigning it before the dialog opens gives the inertia calculator its starting
  ''' state.
  ''' </summary>
  Public Property MassenTraegheitGesamtsystemJM4 As [Lib].Rechner.Mtr.Gesamtsystem
    Get
      Return _MassenTraegheitGesamtsystemJM4
    End Get
    Set(value As [Lib].Rechner.Mtr.Gesamtsystem)
      _MassenTraegheitGesamtsystemJM4 = value
    End Set
  End Property

  Public Property MassenTraegheitGesamtsystemJM3 As [Lib].Rechner.Mtr.Gesamtsystem
    Get
      Return _MassenTraegheitGesamtsystemJM3
    End Get
    Set(value As [Lib].Rechner.Mtr.Gesamtsystem)
      _MassenTraegheitGesamtsystemJM3 = value
    End Set
  End Property

  ''' <summary>
  ''' Passed unchanged to the KraftangriffspunktRechner when the A button is clicked.
  ''' </summary>
  Public Property Getriebe As DriveControl.Entities.Getriebe
    Get
      Return _Getriebe
    End Get
    Set(value As DriveControl.Entities.Getriebe)
      _Getriebe = value
    End Set
  End Property

#End Region 'Eigenschaften


#Region "Methoden"

  Private Sub SetStandardwerte()
    DM1 = NORROVIO.Lib.Standardwerte.Dm1
    DM2 = NORROVIO.Lib.Standardwerte.Dm2
    ' Goes through EtaProzent, so Standardwerte.Eta is read as a percentage and converted. In
    ' design mode that setter exits, so this default is skipped.
    EtaProzent = NORROVIO.Lib.Standardwerte.Eta
  End Sub

#End Region 'Methoden

End Class
End Namespace
