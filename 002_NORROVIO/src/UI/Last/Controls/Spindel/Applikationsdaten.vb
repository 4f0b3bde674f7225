' Provides the input panel for the application data of a spindle (screw) drive load: eleven value
' fields, three of which can also be filled from a mass or inertia calculator dialog. The panel
' connects these fields to the rest of the program in four ways: FillDriveControlEntityInstance
' copies them into a DriveControl Spindel entity for calculation, GetLast and SetLast turn them
' into the V5 serialization object and back, and DruckObjekte turns them into print rows. The
' three stored calculator setups are shared state between the calculator buttons, GetLast and
' SetLast. Any edit in a field, or a confirmed calculator dialog, is reported to the owner through
' ValueChanged.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Spindel
Imports NORROVIO.UI.Controls
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Serialization.V5
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Spindel
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.EventArgs
Imports NORROVIO.Serialization
Imports NORROVIO.UI.Drucken
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.UI.Manager
Imports NORROVIO.Extensions

Namespace UI.Last.Controls.Spindel
  <System.ComponentModel.DefaultEvent("ValueChanged")>
  Public Partial Class Applikationsdaten
    Inherits NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel)

    ''' <summary>
    ''' Label width shared by all eleven fields in the constructor, so that their labels line up.
    ''' </summary>
    Private Const LabelWidth As Integer = 25

    ''' <summary>
    ''' Last confirmed calculator setup for the spindle inertia field. It stays Nothing until a
    ''' dialog is confirmed or SetLast runs, and it is written to the file by GetLast.
    ''' </summary>
    Dim _massenTraegheitGesamtsystemJS As [Lib].Rechner.Mtr.Gesamtsystem
    ''' <summary>
    ''' Calculator setup for the table mass; the mass of its result, not the inertia, goes into the
    ''' MT field.
    ''' </summary>
    Dim _massenTraegheitGesamtsystemMT As [Lib].Rechner.Mtr.Gesamtsystem
    ''' <summary>
    ''' Calculator setup for the counterweight mass field, handled like the table mass setup.
    ''' </summary>
    Dim _massenTraegheitGesamtsystemMC As [Lib].Rechner.Mtr.Gesamtsystem

#Region "Propertys"

#Region "Punkt Laufräder"

    ''' <summary>
    ''' The read-only accessors for the fields return the field's current TechnischerWert, including
    ''' its unit. They are hidden from the designer because they only mirror the child controls.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property P As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return P_TechnischerWert.TechnischerWert
      End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property D As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return D_TechnischerWert.TechnischerWert
      End Get
    End Property

#End Region

#Region "Punkt Getriebe"

    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property JS As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return JS_TechnischerWert.TechnischerWert
      End Get
    End Property

    ''' <summary>
    ''' The spindle friction coefficient is a plain number from a text box, so it is wrapped in a
    ''' TechnischerWert whose two other constructor arguments are Nothing. Callers therefore use
    ''' .Wert on it rather than GetKalkWert.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property MiS() As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(MiS_TechnischerWertTextBox.Wert, Nothing, Nothing)
      End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property Alpha As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return Alpha_TechnischerWert.TechnischerWert
      End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property MT As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return MT_TechnischerWert.TechnischerWert
      End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property MC As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return MC_TechnischerWert.TechnischerWert
      End Get
    End Property

    ''' <summary>
    ''' Wraps the table friction coefficient from its text box the same way as MiS, with Nothing for
    ''' the two other arguments.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property MiT() As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(MiT_TechnischerWertTextBox.Wert, Nothing, Nothing)
      End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property Eta As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return Eta_TechnischerWert.TechnischerWert
      End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property Mr() As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return Mr_TechnischerWert.TechnischerWert
      End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
    Public ReadOnly Property Linearsteifigkeit As NORROVIO.DriveControl.Einheiten.TechnischerWert
      Get
        Return Linearsteifigkeit_TechnischerWert.TechnischerWert
      End Get
    End Property

#End Region

#End Region

#Region "Konstruktor"

    ''' <summary>
    ''' Sets up the lazy result-to-field mapping and the label widths. The mapping is only built on
    ''' first access, after InitializeComponent has created the fields it refers to.
    ''' </summary>
    Public Sub New()
      ' Dieser Aufruf ist für den Designer erforderlich.
      InitializeComponent()

      ' Lazy keeps GetTechnischerWertKalkulationsErgebnisKeysMapping from running until a caller
      ' reads the mapping; each access after that returns the same dictionary.
      TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

      Eta_TechnischerWert.LabelWidth = LabelWidth
      P_TechnischerWert.LabelWidth = LabelWidth
      D_TechnischerWert.LabelWidth = LabelWidth
      JS_TechnischerWert.LabelWidth = LabelWidth
      MiS_TechnischerWertTextBox.LabelWidth = LabelWidth
      Alpha_TechnischerWert.LabelWidth = LabelWidth
      MT_TechnischerWert.LabelWidth = LabelWidth
      MC_TechnischerWert.LabelWidth = LabelWidth
      MiT_TechnischerWertTextBox.LabelWidth = LabelWidth
      Mr_TechnischerWert.LabelWidth = LabelWidth
      Linearsteifigkeit_TechnischerWert.LabelWidth = LabelWidth
    End Sub

#End Region

#Region "Methoden"

    ''' <summary>
    ''' Opens the mass inertia calculator for JS. The setup from the last confirmed run is handed
    ''' in, so the dialog reopens with it. On the first run that setup is still Nothing, unless
    ''' SetLast has run.
    ''' </summary>
    Private Sub BerechneJSButton_Click(sender As Object, e As System.EventArgs) Handles BerechneJSButton.Click

      ' Wait cursor while the dialog is being built.
      Cursor.Current = Cursors.WaitCursor

      Using massenRechner = New Rechner.MassentraegheitsRechner(False, True)
        massenRechner.GesamtSystem = _massenTraegheitGesamtsystemJS

        ' Only OK changes anything. On cancel the stored setup and the field stay as they were,
        ' and no event is raised.
        If massenRechner.ShowDialog(Me) = DialogResult.OK Then
          ' The cursor is set again because the dialog's message loop can reset Cursor.Current
          ' while it is open.
          Cursor.Current = Cursors.WaitCursor

          _massenTraegheitGesamtsystemJS = massenRechner.GesamtSystem

          ' The inertia (Traegheit) of the calculated system becomes the field's calculated value.
          ' ValueChanged is then raised directly, so the owner is told once the dialog has closed.
          JS_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemJS.Entity.Traegheit
          RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End If

      End Using

    End Sub

    ''' <summary>
    ''' Same flow as the JS button, but for the table mass. Its setup lives in its own field, so
    ''' each of the three calculators remembers its own setup.
    ''' </summary>
    Private Sub BerechneMTButton_Click(sender As Object, e As System.EventArgs) Handles BerechneMTButton.Click

      Cursor.Current = Cursors.WaitCursor

      Using massenRechner = New Rechner.MassentraegheitsRechner(False, True)
        massenRechner.GesamtSystem = _massenTraegheitGesamtsystemMT

        If massenRechner.ShowDialog(Me) = DialogResult.OK Then
          Cursor.Current = Cursors.WaitCursor

          _massenTraegheitGesamtsystemMT = massenRechner.GesamtSystem

          ' Only the calculated mass (Masse) is taken from the result, not its inertia.
          MT_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemMT.Entity.Masse
          RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End If

      End Using

    End Sub

    ''' <summary>
    ''' Same flow for the counterweight mass, using the third stored setup.
    ''' </summary>
    Private Sub BerechneMCButton_Click(sender As Object, e As System.EventArgs) Handles BerechneMCButton.Click

      Cursor.Current = Cursors.WaitCursor

      Using massenRechner = New Rechner.MassentraegheitsRechner(False, True)
        massenRechner.GesamtSystem = _massenTraegheitGesamtsystemMC

        If massenRechner.ShowDialog(Me) = DialogResult.OK Then
          Cursor.Current = Cursors.WaitCursor

          _massenTraegheitGesamtsystemMC = massenRechner.GesamtSystem

          ' The counterweight field receives the mass of the calculated system.
          MC_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemMC.Entity.Masse
          RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End If

      End Using

    End Sub

    ''' <summary>
    ''' Forwards a change in any of the eleven fields as this control's ValueChanged with empty
    ''' event arguments. This overload takes System.EventArgs and is the one that raises the event.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As System.EventArgs) Handles MiT_TechnischerWertTextBox.ValueChanged,
                                                                                       MiS_TechnischerWertTextBox.ValueChanged,
                                                                                       Linearsteifigkeit_TechnischerWert.ValueChanged,
                                                                                       Alpha_TechnischerWert.ValueChanged, MC_TechnischerWert.ValueChanged, Mr_TechnischerWert.ValueChanged, MT_TechnischerWert.ValueChanged, JS_TechnischerWert.ValueChanged, D_TechnischerWert.ValueChanged, P_TechnischerWert.ValueChanged, Eta_TechnischerWert.ValueChanged
      RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

#End Region

#Region "Implementierung ILastControl"

    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).ValueChanged
    Public Property Getriebe As Entities.Getriebe Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).Getriebe
    Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).Umgebungsbedingungen
    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).Motor
    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).RegelstreckenGuid
    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).LetzteKalkulation

    ''' <summary>
    ''' The dictionary tells the UI which input fields to highlight when the user hovers over a
    ''' calculation result. It is filled once, on first access, by
    ''' GetTechnischerWertKalkulationsErgebnisKeysMapping.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' Builds the keys in the Applikation result group. For example, hovering over
    ''' "MaxAbtriebsdrehmoment" marks pitch, diameter and inclination. "MaxAxialkraft" marks only
    ''' the inclination. Results not listed here highlight nothing from this panel. Since
    ''' Dictionary.Add throws on a repeated key, each key may appear once.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
      Dim mapping As New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

      mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehzahl"), New IHighlightErgebnisHover() {P_TechnischerWert})
      mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereAbtriebsdrehzahl"), New IHighlightErgebnisHover() {P_TechnischerWert})
      mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), New IHighlightErgebnisHover() {P_TechnischerWert, D_TechnischerWert, Alpha_TechnischerWert})
      mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), New IHighlightErgebnisHover() {P_TechnischerWert, D_TechnischerWert, Alpha_TechnischerWert})
      mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAxialkraft"), New IHighlightErgebnisHover() {Alpha_TechnischerWert})
      mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereAxialkraft"), New IHighlightErgebnisHover() {P_TechnischerWert, D_TechnischerWert})
      Return mapping
    End Function

    ''' <summary>
    ''' Tells the owner that this control handles the Applikationsdaten kind of load input.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
      Get
        Return LastTyp.Applikationsdaten
      End Get
    End Property

    ''' <summary>
    ''' Fills only efficiency, pitch, both friction coefficients and linear stiffness from the
    ''' library defaults. Diameter, inertia, inclination, both masses and friction torque keep
    ''' whatever they had before.
    ''' </summary>
    Private Sub SetDefaults() Implements IContainerInformation.SetDefaults
      Eta_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Wirkungsgrad
      P_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Gewindesteigung
      MiS_TechnischerWertTextBox.Wert = NORROVIO.Lib.Standardwerte.MiS_Spindel
      MiT_TechnischerWertTextBox.Wert = NORROVIO.Lib.Standardwerte.MiT_Spindel
      Linearsteifigkeit_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Linearsteifigkeit
    End Sub

    ''' <summary>
    ''' Copies the fields into the entity the calculation works with. Values that carry units go
    ''' through GetKalkWert, and the two friction coefficients pass their bare number. The table
    ''' friction coefficient goes to the entity's Mi property. The calculator setups are not copied,
    ''' only the values they produced.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Spindel.Spindel) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).FillDriveControlEntityInstance

      driveControlEntityInstance.P = P.GetKalkWert
      driveControlEntityInstance.d = D.GetKalkWert
      driveControlEntityInstance.Js = JS.GetKalkWert
      driveControlEntityInstance.MiS = MiS.Wert
      driveControlEntityInstance.Alpha = Alpha.GetKalkWert
      driveControlEntityInstance.mT = MT.GetKalkWert
      driveControlEntityInstance.mC = MC.GetKalkWert
      driveControlEntityInstance.Mi = MiT.Wert
      driveControlEntityInstance.Mr = Mr.GetKalkWert
      driveControlEntityInstance.Eta = Eta.GetKalkWert
      driveControlEntityInstance.Linearsteifigkeit = Me.Linearsteifigkeit.GetKalkWert

    End Sub

    ''' <summary>
    ''' Clears the nine unit-based fields first and then applies the defaults, so the five defaulted
    ''' values are not cleared again. The two text-box coefficients are not reset here but are
    ''' overwritten by SetDefaults. The three stored calculator setups are left as they are.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
      P_TechnischerWert.ResetValue()
      D_TechnischerWert.ResetValue()
      JS_TechnischerWert.ResetValue()
      Alpha_TechnischerWert.ResetValue()
      MT_TechnischerWert.ResetValue()
      MC_TechnischerWert.ResetValue()
      Mr_TechnischerWert.ResetValue()
      Eta_TechnischerWert.ResetValue()
      Linearsteifigkeit_TechnischerWert.ResetValue()
      SetDefaults()
    End Sub

    ''' <summary>
    ''' Serializes every field into a V5 spindle Applikation object. The friction coefficients go in
    ''' with the Nothing units from their wrapper properties.
    ''' </summary>
    Public Function GetLast() As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
      Dim retVal As New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Spindel.Applikation

      retVal.Gewindesteigung = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(P)
      retVal.Durchmesser = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(D)
      retVal.Massenträgheit = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(JS)
      retVal.ReibkoeffizientSpindelUmlaufmutter = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MiS)
      retVal.Neigung = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Alpha)
      retVal.MasseTisch = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MT)
      retVal.Ausgleichsmasse = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MC)
      retVal.Reibkoeffizient = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MiT)
      retVal.Wirkungsgrad = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Eta)
      retVal.Reibmoment = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Mr)
      retVal.Linearsteifigkeit = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Linearsteifigkeit)
      ' The ?. passes Nothing as the entity when no calculator setup has been stored yet, instead
      ' of failing on a Nothing setup.
      retVal.MassentraegheitGesamtsystemJS = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemJS?.Entity)
      retVal.MassentraegheitGesamtsystemMT = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemMT?.Entity)
      retVal.MassentraegheitGesamtsystemMC = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemMC?.Entity)

      Return retVal
    End Function

    ''' <summary>
    ''' Loads a saved spindle application object back into the fields. DirectCast throws
    ''' InvalidCastException if the object is a different load type, so the caller must only pass
    ''' spindle Applikation data.
    ''' </summary>
    Public Sub SetLast(ByVal lastEntity As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt, ByVal norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
      Dim applikationsDaten As NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Spindel.Applikation = DirectCast(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Spindel.Applikation)
      ' Each saved value is converted using the MassID of the field it is loaded into.
      P_TechnischerWert.TechnischerWert = applikationsDaten.Gewindesteigung.ToDriveControl(P_TechnischerWert.MassID)
      D_TechnischerWert.TechnischerWert = applikationsDaten.Durchmesser.ToDriveControl(D_TechnischerWert.MassID)
      JS_TechnischerWert.TechnischerWert = applikationsDaten.Massenträgheit.ToDriveControl(JS_TechnischerWert.MassID)
      ' The coefficients are restored as bare numbers, since their text boxes hold no unit.
      MiS_TechnischerWertTextBox.Wert = applikationsDaten.ReibkoeffizientSpindelUmlaufmutter.Wert
      Alpha_TechnischerWert.TechnischerWert = applikationsDaten.Neigung.ToDriveControl(Alpha_TechnischerWert.MassID)
      MT_TechnischerWert.TechnischerWert = applikationsDaten.MasseTisch.ToDriveControl(MT_TechnischerWert.MassID)
      MC_TechnischerWert.TechnischerWert = applikationsDaten.Ausgleichsmasse.ToDriveControl(MC_TechnischerWert.MassID)
      MiT_TechnischerWertTextBox.Wert = applikationsDaten.Reibkoeffizient.Wert
      Eta_TechnischerWert.TechnischerWert = applikationsDaten.Wirkungsgrad.ToDriveControl(Eta_TechnischerWert.MassID)
      Mr_TechnischerWert.TechnischerWert = applikationsDaten.Reibmoment.ToDriveControl(Mr_TechnischerWert.MassID)
      Linearsteifigkeit_TechnischerWert.TechnischerWert = applikationsDaten.Linearsteifigkeit.ToDriveControl(Linearsteifigkeit_TechnischerWert.MassID)
      ' A new Gesamtsystem is always created, even when the file holds no calculator data (the ?.
      ' then yields Nothing). After SetLast, all three setup fields refer to an object.
      _massenTraegheitGesamtsystemJS = New [Lib].Rechner.Mtr.Gesamtsystem(applikationsDaten.MassentraegheitGesamtsystemJS?.InEntitaetLaden)
      _massenTraegheitGesamtsystemMT = New [Lib].Rechner.Mtr.Gesamtsystem(applikationsDaten.MassentraegheitGesamtsystemMT?.InEntitaetLaden)
      _massenTraegheitGesamtsystemMC = New [Lib].Rechner.Mtr.Gesamtsystem(applikationsDaten.MassentraegheitGesamtsystemMC?.InEntitaetLaden)
    End Sub

    ''' <summary>
    ''' This panel belongs only to the spindle application.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).ZugeordneteApplikationen
      Get
        Return {NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Spindel}
      End Get
    End Property

    ''' <summary>
    ''' Offers every value of the Lastfall enum, so the panel is used for all load cases.
    ''' </summary>
    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel).ZugeordneteLastfälle
      Get
        Return Tools.GetEnumValues(Of Lastfall)()
      End Get
    End Property

#End Region

#Region "Implementierung IDruckSteuerelement"

    ''' <summary>
    ''' Builds one print row per field. Each row holds a language code for its caption, a symbol
    ''' with HTML subscript tags, the number formatted by ZahlenformatManager and the unit. Values
    ''' are first converted with ToAnzeigeWert, so the printout shows the same units as the screen.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
      Get
        Dim retVal As New List(Of DruckElement)

        Dim P As NORROVIO.DriveControl.Einheiten.TechnischerWert = P_TechnischerWert.TechnischerWert.ToAnzeigeWert
        Dim D As NORROVIO.DriveControl.Einheiten.TechnischerWert = D_TechnischerWert.TechnischerWert.ToAnzeigeWert
        Dim JS As NORROVIO.DriveControl.Einheiten.TechnischerWert = JS_TechnischerWert.TechnischerWert.ToAnzeigeWert
        ' The locals shadow the properties of the same name, so Me. is needed to reach the
        ' friction coefficient properties.
        Dim MiS As Double = Me.MiS.Wert
        Dim neigung As NORROVIO.DriveControl.Einheiten.TechnischerWert = Alpha_TechnischerWert.TechnischerWert.ToAnzeigeWert
        Dim MT As NORROVIO.DriveControl.Einheiten.TechnischerWert = MT_TechnischerWert.TechnischerWert.ToAnzeigeWert
        Dim MC As NORROVIO.DriveControl.Einheiten.TechnischerWert = MC_TechnischerWert.TechnischerWert.ToAnzeigeWert
        Dim MiT As Double = Me.MiT.Wert
        Dim Mr As NORROVIO.DriveControl.Einheiten.TechnischerWert = Mr_TechnischerWert.TechnischerWert.ToAnzeigeWert
        Dim Eta As NORROVIO.DriveControl.Einheiten.TechnischerWert = Eta_TechnischerWert.TechnischerWert.ToAnzeigeWert
        Dim Ld As NORROVIO.DriveControl.Einheiten.TechnischerWert = Linearsteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert

        retVal.Add(New DruckElement("norrovio_lblGewPSpindel", "P", ZahlenformatManager.Instance.GetZahlFormatiert(P.Wert), P.Einheit.Einheit))
        retVal.Add(New DruckElement("norrovio_lblDurchmesserSpindel", "d", ZahlenformatManager.Instance.GetZahlFormatiert(D.Wert), D.Einheit.Einheit))
        retVal.Add(New DruckElement("norrovio_lblMassentraegheitSpindel", "J<sub>S</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(JS.Wert), JS.Einheit.Einheit))
        ' The friction coefficients have no unit, so Nothing is passed as the unit for their rows.
        retVal.Add(New DruckElement("norrovio_TTReibkoeffizientSpindel", "µ<sub>S</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(MiS), Nothing))
        retVal.Add(New DruckElement("norrovio_Walpha", "α", ZahlenformatManager.Instance.GetZahlFormatiert(neigung.Wert), neigung.Einheit.Einheit))
        retVal.Add(New DruckElement("norrovio_lblTischmasse", "m<sub>T</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(MT.Wert), MT.Einheit.Einheit))
        retVal.Add(New DruckElement("norrovio_RZS_cm", "m<sub>C</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(MC.Wert), MC.Einheit.Einheit))
        retVal.Add(New DruckElement("norrovio_TTReibkoeffizient", "µ<sub>T</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(MiT), Nothing))
        retVal.Add(New DruckElement("norrovio_UE_Tr", "M<sub>r</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(Mr.Wert), Mr.Einheit.Einheit))
        ' This language code differs from the field's screen tip code "norrovio_UE_eta".
        retVal.Add(New DruckElement("Maß_Wirkungsgrad", "η", ZahlenformatManager.Instance.GetZahlFormatiert(Eta.Wert), Eta.Einheit.Einheit))
        ' The linear stiffness row has an empty symbol and is identified only by its language
        ' code.
        retVal.Add(New DruckElement("Mass_Linearsteifigkeit", "", ZahlenformatManager.Instance.GetZahlFormatiert(Ld.Wert), Ld.Einheit.Einheit))

        Return retVal
      End Get
    End Property

    ''' <summary>
    ''' Nothing means the printout of this panel carries no extra header text.
    ''' </summary>
    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
      Get
        Return Nothing
      End Get
    End Property

    ''' <summary>
    ''' Language code for the caption of this panel's printed section.
    ''' </summary>
    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
      Get
        Return "Regelstrecke_Applikationsdaten"
      End Get
    End Property

    ''' <summary>
    ''' This overload receives TechnischerWertValueChangedEventArgs for the same fields. Its body is
    ''' empty; the System.EventArgs overload raises ValueChanged.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles P_TechnischerWert.ValueChanged, D_TechnischerWert.ValueChanged, JS_TechnischerWert.ValueChanged, MiS_TechnischerWertTextBox.ValueChanged, Alpha_TechnischerWert.ValueChanged, MT_TechnischerWert.ValueChanged, MC_TechnischerWert.ValueChanged, MiT_TechnischerWertTextBox.ValueChanged, Mr_TechnischerWert.ValueChanged, Eta_TechnischerWert.ValueChanged, Linearsteifigkeit_TechnischerWert.ValueChanged
    End Sub

#End Region

End Class
End Namespace
