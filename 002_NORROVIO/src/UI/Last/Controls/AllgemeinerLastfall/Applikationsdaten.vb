' Edits the application data of a general load case through three unit-aware input fields: A, R
' and torsional stiffness. The values go out to the drive entity via
' FillDriveControlEntityInstance and to the serialized Applikation object via GetLast. SetLast
' reads them back in. An edit in any field, or an accepted result from the force application point
' calculator, raises ValueChanged. Setting LetzteKalkulation picks the A field's screen tip by
' whether the gearbox has a flange shaft, and the calculator is opened with that calculation's
' gearbox.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.AllgemeineLast
Imports NORROVIO.Extensions
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.AllgemeineLast
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken

Namespace UI.Last.Controls.AllgemeinerLastfall

    ''' <summary>
    ''' Tells the designer that ValueChanged is the default event to wire on double-click.
    ''' </summary>
    <ComponentModel.DefaultEvent("ValueChanged")>
    Public Class Applikationsdaten
        Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of AllgemeineLast), IKraftangriffspunktSupport

        ''' <summary>
        ''' The constructor applies this one width to all three fields so that their labels line up.
        ''' </summary>
        Private Const LabelWidth As Integer = 25

        ''' <summary>
        ''' Backing field for LetzteKalkulation. It stays Nothing until the property is set, so the
        ''' calculator can be opened with a Nothing gearbox.
        ''' </summary>
        Private _letzteKalkulation As UI.Manager.RegelstreckeKalkuliertEventArgs


        Public Sub New()

            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            ' Building the dictionary is deferred until the first access of Value and then cached.
            ' It is created after InitializeComponent, so the fields it references already exist.
            TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

            R_TechnischerWert.LabelWidth = LabelWidth
            A_TechnischerWert.LabelWidth = LabelWidth
            Torsionssteifigkeit_TechnischerWert.LabelWidth = LabelWidth
            ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        End Sub

        ''' <summary>
        ''' Browsable(False) hides these wrappers from the designer's property grid. Each returns
        ''' the technical value held by its field.
        ''' </summary>
        <ComponentModel.Browsable(False)>
        <ComponentModel.ReadOnly(True)>
        Public ReadOnly Property A As DriveControl.Einheiten.TechnischerWert
            Get
                Return A_TechnischerWert.TechnischerWert
            End Get
        End Property

        <ComponentModel.Browsable(False)>
        <ComponentModel.ReadOnly(True)>
        Public ReadOnly Property R As DriveControl.Einheiten.TechnischerWert
            Get
                Return R_TechnischerWert.TechnischerWert
            End Get
        End Property

        <ComponentModel.Browsable(False)>
        <ComponentModel.ReadOnly(True)>
        Public ReadOnly Property Torsionssteifigkeit As DriveControl.Einheiten.TechnischerWert
            Get
                Return Torsionssteifigkeit_TechnischerWert.TechnischerWert
            End Get
        End Property

        ''' <summary>
        ''' Selects one of two screen tip images for the A field. It is called only from the
        ''' LetzteKalkulation setter.
        ''' </summary>
        Private Sub SetScreenTips(hatFlanschWelle As Boolean)

            If hatFlanschWelle Then
                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.AllgemeinerLastfall_Radialer_Lastangriffspunkt_Flanschgetriebe)
            Else
                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.AllgemeinerLastfall_Radialer_Lastangriffspunkt)
            End If

        End Sub

        Private Sub BerechneAButton_Click(sender As Object, e As EventArgs) Handles BerechneAButton.Click

            ' Shows a wait cursor while the calculator dialog is created.
            Cursor.Current = Cursors.WaitCursor

            ' The null-conditional chain passes Nothing when there is no last calculation, plant
            ' or gearbox. Using disposes the dialog once it closes.
            Using kaRechner As New Rechner.KraftangriffspunktRechner(LetzteKalkulation?.Regelstrecke?.Getriebe)

                If kaRechner.ShowDialog() = DialogResult.OK Then

                    ' Only an OK result writes the computed point into the calculated value.
                    ' Cancelling leaves A unchanged and raises nothing.
                    A_TechnischerWert.KalkWert = kaRechner.KraftAngriffsPunkt
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)

                End If

            End Using

        End Sub

        ''' <summary>
        ''' One handler serves all three fields and forwards empty event arguments, so listeners
        ''' cannot tell which field changed.
        ''' </summary>
        Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles R_TechnischerWert.ValueChanged, A_TechnischerWert.ValueChanged, Torsionssteifigkeit_TechnischerWert.ValueChanged
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End Sub


        Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl(Of AllgemeineLast).TechnischerWertKalkulationsErgebnisKeysMapping

        ''' <summary>
        ''' Each of the four application result keys maps to the R and A fields as highlight
        ''' targets. Torsional stiffness appears in no entry. The keys are distinct, so Add never
        ''' meets a duplicate.
        ''' </summary>
        Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
            Dim result As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
            result = New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereAxialkraft"), New IHighlightErgebnisHover() {R_TechnischerWert, A_TechnischerWert})
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "DynWellenauslastung"), New IHighlightErgebnisHover() {R_TechnischerWert, A_TechnischerWert})
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "StatWellenauslastung"), New IHighlightErgebnisHover() {R_TechnischerWert, A_TechnischerWert})
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "GetriebeLebensdauer"), New IHighlightErgebnisHover() {R_TechnischerWert, A_TechnischerWert})

            Return result

        End Function

        ''' <summary>
        ''' The getter returns the A field's ReadOnly flag. The setter sets that flag and sets the
        ''' calculator button to the opposite. True locks A and disables the button; false unlocks
        ''' both.
        ''' </summary>
        <ComponentModel.Browsable(False)>
        <ComponentModel.ReadOnly(True)>
        Public Property RadialerLastangriffspunktVerfuegbar As Boolean Implements IKraftangriffspunktSupport.RadialerLastangriffspunktVerfuegbar
            Get
                Return A_TechnischerWert.ReadOnly
            End Get
            Set(value As Boolean)
                A_TechnischerWert.ReadOnly = value
                BerechneAButton.Enabled = Not value
            End Set
        End Property

        ''' <summary>
        ''' Writes the calculated value of A directly. Nothing in this setter raises this control's
        ''' ValueChanged.
        ''' </summary>
        <ComponentModel.Browsable(False)>
        <ComponentModel.ReadOnly(True)>
        Public Property AKalkWert As Double Implements IKraftangriffspunktSupport.AKalkWert
            Get
                Return A_TechnischerWert.KalkWert
            End Get
            Set(value As Double)

                A_TechnischerWert.KalkWert = value

            End Set
        End Property

        ''' <summary>
        ''' The image shown on the calculator button.
        ''' </summary>
        Public Property BildQuelle As Image Implements IKraftangriffspunktSupport.BildQuelle
            Get
                Return BerechneAButton.Image
            End Get
            Set(value As Image)
                BerechneAButton.Image = value
            End Set
        End Property

        Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl(Of AllgemeineLast).ValueChanged

        ''' <summary>
        ''' These auto-properties only store what the interface hands in. This class does not read
        ''' them itself.
        ''' </summary>
        Public Property RegelstreckenGuid As Guid Implements ILastControl(Of AllgemeineLast).RegelstreckenGuid
        Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl(Of AllgemeineLast).Getriebe
        Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of AllgemeineLast).Umgebungsbedingungen
        Public Property Motor As DriveControl.Entities.Motor Implements ILastControl(Of AllgemeineLast).Motor
        ''' <summary>
        ''' Besides storing the calculation, the setter updates the A field's screen tip.
        ''' </summary>
        Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl(Of AllgemeineLast).LetzteKalkulation
            Get
                Return _letzteKalkulation
            End Get
            Set(Value As Manager.RegelstreckeKalkuliertEventArgs)
                _letzteKalkulation = Value


                ' Value must not be Nothing, because Regelstrecke is read from it without a null
                ' check. If the plant or gearbox is missing, the standard tip is used and the
                ' setter returns early.
                If _letzteKalkulation.Regelstrecke?.Getriebe Is Nothing Then
                    SetScreenTips(False)
                    Return
                End If

                SetScreenTips(_letzteKalkulation.Regelstrecke.Getriebe.HatFlanschWelle)

            End Set

        End Property

        ''' <summary>
        ''' Identifies this control to callers as the Applikationsdaten load type.
        ''' </summary>
        Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
            Get
                Return Serialization.LastTyp.Applikationsdaten
            End Get
        End Property


        ''' <summary>
        ''' Only torsional stiffness gets a default: 3437.74677 * 1000 = 3437746.77 as its
        ''' calculated value. A and R are left untouched.
        ''' </summary>
        Public Sub SetDefaults() Implements ILastControl(Of AllgemeineLast).SetDefaults
            Torsionssteifigkeit_TechnischerWert.KalkWert = 3437.74677 * 1000
        End Sub


        ''' <summary>
        ''' The order matters. All three fields are cleared first, then SetDefaults runs, so after
        ''' Reset torsional stiffness holds 3437746.77 while A and R hold their reset values.
        ''' </summary>
        Public Sub Reset() Implements ILastControl.Reset

            A_TechnischerWert.ResetValue()
            R_TechnischerWert.ResetValue()
            Torsionssteifigkeit_TechnischerWert.ResetValue()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Copies calculated values into the entity, with A going to X2 and R to Y2.
        ''' </summary>
        Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As AllgemeineLast) Implements ILastControl(Of AllgemeineLast).FillDriveControlEntityInstance

            driveControlEntityInstance.X2 = A.GetKalkWert()
            driveControlEntityInstance.Y2 = R.GetKalkWert()
            driveControlEntityInstance.Torsionssteifigkeit = Torsionssteifigkeit.GetKalkWert()

        End Sub

        ''' <summary>
        ''' R is stored as AxialerLastangriffspunkt and A as RadialerLastangriffspunkt. SetLast
        ''' reads them back with the same pairing, so a save and load cycle returns each value to
        ''' its own field.
        ''' </summary>
        Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
            Dim result As New Applikation With
                {
                    .AxialerLastangriffspunkt = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(R),
                    .RadialerLastangriffspunkt = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(A),
                    .Torsionssteifigkeit = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Torsionssteifigkeit)
                }

            Return result

        End Function

        ''' <summary>
        ''' DirectCast throws InvalidCastException if lastEntity is not an Applikation. The
        ''' norrovioApps argument is not used here.
        ''' </summary>
        Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast

            Dim applikationsLast As Applikation = DirectCast(lastEntity, Applikation)

            ' Each stored value is converted with its target field's own MassID so that the unit
            ' matches the field.
            A_TechnischerWert.TechnischerWert = applikationsLast.RadialerLastangriffspunkt.ToDriveControl(A_TechnischerWert.MassID)
            R_TechnischerWert.TechnischerWert = applikationsLast.AxialerLastangriffspunkt.ToDriveControl(R_TechnischerWert.MassID)
            Torsionssteifigkeit_TechnischerWert.TechnischerWert = applikationsLast.Torsionssteifigkeit.ToDriveControl(Torsionssteifigkeit_TechnischerWert.MassID)

        End Sub

        Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastControl(Of AllgemeineLast).ZugeordneteApplikationen
            Get
                ' The control is offered for the Allgemein application only.
                Return New DriveControl.Regelstrecke.Last.Einstellungen.Applikation() {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein}
            End Get
        End Property

        ''' <summary>
        ''' Offers the control for every value of the Lastfall enumeration.
        ''' </summary>
        Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastControl(Of AllgemeineLast).ZugeordneteLastfälle
            Get
                Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)()
            End Get
        End Property

        ''' <summary>
        ''' Builds print rows in the order R, A, c. Each value is converted to its display form, its
        ''' number is formatted by the shared ZahlenformatManager, and its unit text is added.
        ''' </summary>
        Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements ILastControl(Of AllgemeineLast).DruckObjekte
            Get
                Dim result As New List(Of DruckElement)

                Dim radialerLastangriffspunkt As DriveControl.Einheiten.TechnischerWert = R_TechnischerWert.TechnischerWert.ToAnzeigeWert()
                Dim axialerLastangriffspunkt As DriveControl.Einheiten.TechnischerWert = A_TechnischerWert.TechnischerWert.ToAnzeigeWert()
                Dim torsionssteifigkeitAnzeige As DriveControl.Einheiten.TechnischerWert = Torsionssteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert()

                result.Add(New DruckElement("norrovio_lblALN_y2", "R", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(radialerLastangriffspunkt.Wert), radialerLastangriffspunkt.Einheit.Einheit))
                result.Add(New DruckElement("norrovio_lblALN_x2", "A", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(axialerLastangriffspunkt.Wert), axialerLastangriffspunkt.Einheit.Einheit))
                result.Add(New DruckElement("Mass_Torsionssteifigkeit", "c", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(torsionssteifigkeitAnzeige.Wert), torsionssteifigkeitAnzeige.Einheit.Einheit))

                Return result
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, so the control supplies no header text.
        ''' </summary>
        Public ReadOnly Property HeaderInfo As String Implements ILastControl(Of AllgemeineLast).HeaderInfo
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Language code key used to look up this control's caption.
        ''' </summary>
        Public ReadOnly Property BezeichnungSprachcode As String Implements ILastControl(Of AllgemeineLast).BezeichnungSprachcode
            Get
                Return "Regelstrecke_Applikationsdaten"
            End Get
        End Property

    End Class

End Namespace
