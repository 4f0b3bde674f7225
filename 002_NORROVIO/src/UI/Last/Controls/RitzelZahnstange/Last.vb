' A Telerik-based input control for a RitzelZahnstange load that holds two technical values, the
' load mass M and the additional process force FP, plus a whole-system inertia result from a
' calculator dialog. SetLast fills the inputs and the inertia state from a V5 serialization
' object, and GetLast builds a new one from them. FillDriveControlEntityInstance copies the
' calculation values into a DriveControl entity. Any edit in either input, or an accepted
' calculator dialog, raises ValueChanged with empty arguments. The inertia field is state shared
' by the calculator button, GetLast and SetLast.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports Telerik.WinControls
Imports NORROVIO.Serialization.GetriebeArt
Imports NORROVIO.DriveControl
Imports NORROVIO.UI.Manager
Imports NORROVIO.Lib.EventArgs
Imports DriveControl = NORROVIO.DriveControl
Imports NORROVIO.UI.Controls
Imports V5Serialization = NORROVIO.Serialization.V5
Imports NORROVIO.UI.Drucken
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports Nova.Expressions.Evaluator

Namespace UI.Last.Controls.RitzelZahnstange

    ''' <summary>
    ''' Makes ValueChanged the event the forms designer picks by default for this control.
    ''' </summary>
    <System.ComponentModel.DefaultEvent("ValueChanged")>
    Public Class Last
        Inherits NORROVIO.UI.Common.NorrovioControl
        Implements ILastSteuerelement, IDruckSteuerelement
        Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange)

        ''' <summary>
        ''' The same label width is applied to both inputs in the constructor so their labels line
        ''' up.
        ''' </summary>
        Private Const LabelWidth As Integer = 25

        ''' <summary>
        ''' Stays Nothing until the calculator dialog is accepted or SetLast runs. It is handed back
        ''' into the calculator, so reopening the dialog starts from the last accepted system.
        ''' </summary>
        Private _massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem

        ''' <summary>
        ''' Always raised with empty arguments, so listeners must read M and FP themselves to see
        ''' what changed.
        ''' </summary>
        Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl.ValueChanged


        Public Sub New()
            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            ' The mapping is built on the first access to Value and then reused, so the input
            ' controls it references already exist by then.
            TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

            FP_TechnischerWert.LabelWidth = LabelWidth
            M_TechnischerWert.LabelWidth = LabelWidth

        End Sub

        ''' <summary>
        ''' Hidden from the designer's property grid; returns the live value of the input control,
        ''' not a copy held by this class.
        ''' </summary>
        <System.ComponentModel.Browsable(False)>
        <System.ComponentModel.ReadOnly(True)>
        Public ReadOnly Property M As NORROVIO.DriveControl.Einheiten.TechnischerWert
            Get
                Return M_TechnischerWert.TechnischerWert
            End Get
        End Property

        <System.ComponentModel.Browsable(False)>
        <System.ComponentModel.ReadOnly(True)>
        Public ReadOnly Property FP As NORROVIO.DriveControl.Einheiten.TechnischerWert
            Get
                Return FP_TechnischerWert.TechnischerWert
            End Get
        End Property
        ''' <summary>
        ''' Both inputs share this handler and only forward the change, without passing on the
        ''' original event data.
        ''' </summary>
        Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
        Handles M_TechnischerWert.ValueChanged,
            FP_TechnischerWert.ValueChanged
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The calculator is created in a Using block, so it is disposed however the dialog ends.
        ''' </summary>
        Private Sub BerechneMButton_Click(sender As Object, e As System.EventArgs) Handles BerechneMButton.Click
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor  ' Setzt optisches Signal
            Using gesamtMaschineMTRRechner As New UI.Rechner.MassentraegheitsRechner(False, True)
                gesamtMaschineMTRRechner.GesamtSystem = _massenTraegheitGesamtsystem

                ' Only OK applies the result; any other dialog result leaves both the inertia
                ' system and M unchanged.
                If gesamtMaschineMTRRechner.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then  ' Rechner aufrufen
                    System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor  ' Setzt optisches Signal
                    _massenTraegheitGesamtsystem = gesamtMaschineMTRRechner.GesamtSystem
                    ' The mass of the calculated system becomes the calculation value of M, and
                    ' the event is raised explicitly right after.
                    M_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Clears only the two inputs; the stored inertia system is kept and is still written by
        ''' GetLast.
        ''' </summary>
        Public Sub Reset() Implements ILastControl.Reset
            M_TechnischerWert.ResetValue()
            FP_TechnischerWert.ResetValue()
        End Sub

        ''' <summary>
        ''' Each of the four Applikation result keys maps to both inputs. For example, the key
        ''' (Applikation, "MaxRadialkraft") yields {M_TechnischerWert, FP_TechnischerWert}, so
        ''' highlighting that result marks both fields.
        ''' </summary>
        Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

            Dim result As New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

            result.Add(
                New DriveControl.Entities.KalkulationsErgebnisKey(
                    DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation,
                    "MaxAbtriebsdrehmoment"
                ),
                {M_TechnischerWert, FP_TechnischerWert}
            )

            result.Add(
                New DriveControl.Entities.KalkulationsErgebnisKey(
                    DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation,
                    "MittleresAbtriebsdrehmoment7"
                ),
                {M_TechnischerWert, FP_TechnischerWert}
            )

            result.Add(
                New DriveControl.Entities.KalkulationsErgebnisKey(
                    DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation,
                    "MaxRadialkraft"
                ),
                {M_TechnischerWert, FP_TechnischerWert}
            )

            result.Add(
                New DriveControl.Entities.KalkulationsErgebnisKey(
                    DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation,
                    "MittlereRadialkraft"
                ),
                {M_TechnischerWert, FP_TechnischerWert}
            )

            Return result
        End Function

        ''' <summary>
        ''' These context properties are supplied through ILastControl and are not read anywhere in
        ''' this class.
        ''' </summary>
        Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl.Getriebe
        Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl.Umgebungsbedingungen
        Public Property Motor As DriveControl.Entities.Motor Implements ILastControl.Motor
        Public Property RegelstreckenGuid As Guid Implements ILastControl.RegelstreckenGuid
        Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl.LetzteKalkulation

        Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl.TechnischerWertKalkulationsErgebnisKeysMapping

        ''' <summary>
        ''' This control always reports the load type LastTyp.Last.
        ''' </summary>
        Public ReadOnly Property UnterstuetzerLastTyp As NORROVIO.Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Last
            End Get
        End Property

        ''' <summary>
        ''' Empty, so the inputs keep whatever values they already hold.
        ''' </summary>
        Public Sub SetDefaults() Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).SetDefaults
        End Sub

        ''' <summary>
        ''' Copies the calculation values (GetKalkWert) into the entity, M into m and FP into Fp,
        ''' and leaves every other member of the entity untouched.
        ''' </summary>
        Public Sub FillDriveControlEntityInstance(ByVal driveControlEntityInstance As DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange) Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).FillDriveControlEntityInstance

            driveControlEntityInstance.m = Me.M.GetKalkWert()
            driveControlEntityInstance.Fp = Me.FP.GetKalkWert()

        End Sub


        ''' <summary>
        ''' Builds a new serialization object on each call. When no inertia system exists yet, the
        ''' null-conditional access passes Nothing to AusEntitaetEinlesen.
        ''' </summary>
        Public Function GetLast() As V5Serialization.Regelstrecke.LastObjekt Implements ILastControl.GetLast

            Dim lastEntity As New V5Serialization.Regelstrecke.LastObjekte.RitzelZahnstange.Last()

            lastEntity.MasseLast = V5Serialization.Regelstrecke.TechnischerWert.FromDriveControl(Me.M)
            lastEntity.ZusätzlicheProzesskraft = V5Serialization.Regelstrecke.TechnischerWert.FromDriveControl(Me.FP)
            lastEntity.MassentraegheitGesamtsystem = V5Serialization.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)
            Return lastEntity

        End Function

        ''' <summary>
        ''' The CType throws InvalidCastException if lastEntity is some other LastObjekt type. If
        ''' lastEntity is Nothing, the cast yields Nothing and the next line fails on MasseLast.
        ''' </summary>
        Public Sub SetLast(ByVal lastEntity As V5Serialization.Regelstrecke.LastObjekt, ByVal norrovioApps As NORROVIOApps) Implements ILastControl.SetLast

            Dim RitzelZahnstangeEntity As V5Serialization.Regelstrecke.LastObjekte.RitzelZahnstange.Last = CType(lastEntity, V5Serialization.Regelstrecke.LastObjekte.RitzelZahnstange.Last)

            ' Each stored value is converted with the MassID of the receiving input control.
            Me.M_TechnischerWert.TechnischerWert = RitzelZahnstangeEntity.MasseLast.ToDriveControl(Me.M_TechnischerWert.MassID)
            Me.FP_TechnischerWert.TechnischerWert = RitzelZahnstangeEntity.ZusätzlicheProzesskraft.ToDriveControl(Me.FP_TechnischerWert.MassID)
            ' A new Gesamtsystem is always created here, even when the serialized inertia is
            ' Nothing (its constructor then receives Nothing), so this field is no longer Nothing
            ' afterwards.
            _massenTraegheitGesamtsystem = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(RitzelZahnstangeEntity.MassentraegheitGesamtsystem?.InEntitaetLaden())

        End Sub
        ''' <summary>
        ''' Offers this control only for the RitzelZahnstange application.
        ''' </summary>
        Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements _
        ILastSteuerelement.ZugeordneteApplikationen
            Get
                Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.RitzelZahnstange}
            End Get

        End Property

        ''' <summary>
        ''' The control applies to three load cases: constant speed, triangular and trapezoidal
        ''' operation.
        ''' </summary>
        Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements _
            ILastSteuerelement.ZugeordneteLastfälle
            Get
                Return {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Dreieckbetrieb, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb}
            End Get

        End Property

        ''' <summary>
        ''' Builds the printout on each access, with m first and then FP. Both values are first
        ''' converted to their display form and formatted through the shared ZahlenformatManager,
        ''' and the symbol of FP carries sub markup.
        ''' </summary>
        Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements _
            IDruckSteuerelement.DruckObjekte

            Get
                Dim druckElemente As New List(Of DruckElement)

                Dim mWert As DriveControl.Einheiten.TechnischerWert = M_TechnischerWert.TechnischerWert.ToAnzeigeWert()
                Dim fpWert As DriveControl.Einheiten.TechnischerWert = FP_TechnischerWert.TechnischerWert.ToAnzeigeWert()

                druckElemente.Add(New DruckElement("norrovio_TTLastmasse", "m", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(mWert.Wert), mWert.Einheit.Einheit))
                druckElemente.Add(New DruckElement("norrovio_RZS_Fp", "F<sub>P</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(fpWert.Wert), fpWert.Einheit.Einheit))


                Return druckElemente

            End Get

        End Property

        ''' <summary>
        ''' Returns Nothing, so no header info is supplied for printing.
        ''' </summary>
        Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' The language code used to look up the printout's title.
        ''' </summary>
        Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
            Get
                Return "Regelstrecke_Last"
            End Get
        End Property

    End Class
End Namespace
