' Lets the user edit the two tension values of a winder load, Fz and FS, each held by its own
' child value control. Any edit raises the single ValueChanged event. Other code reads the current
' values through FZ and FS to fill a Wickler entity, to save them as a V5 Wickler load object or
' to build print elements, and SetLast loads them back. Setting LetzteKalkulation picks screen-tip
' images from the app type and the winding type. The lazy result mapping links two calculation
' results to both value controls.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Controls
Imports NORROVIO.Extensions
Imports PELNOVAN.Tools

Namespace UI.Last.Controls.Wickler
''' <summary>
'''     UI Klasse für Last - Wickler
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Last
    Inherits NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler)

    ''' <summary>
    ''' Das verwendete Getriebe
    ''' </summary>
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).Getriebe

    ''' <summary>
    ''' Die verwendeten Umgebungsbedingungen
    ''' </summary>
    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).Umgebungsbedingungen

    ''' <summary>
    ''' Der verwendete Motor
    ''' </summary>
    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).Motor

    ''' <summary>
    ''' Die Guid der Regelstrecke
    ''' </summary>
    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).RegelstreckenGuid

    ''' <summary>
    ''' Both value controls get this width in the constructor, so their labels line up at the same
    ''' column.
    ''' </summary>
    Private Const LabelWidth As Integer = 25

    ''' <summary>
    ''' Backing field of LetzteKalkulation; it is written before any check, so it holds even a value
    ''' whose Regelstrecke is Nothing.
    ''' </summary>
    Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs

    ''' <summary>
    ''' Initialisiert eine neue Instanz des <see cref="Last" /> Class.
    ''' </summary>
    Public Sub New()

        ' Wird für den Designer benötigt.
        InitializeComponent()

        ' Layoutbutton deaktivieren
        LayoutButton.Height = 0

        'Wert Mapping initialisieren
        _TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        'LabelWidth auf Kontrollen übertragen
        FS_TechnischerWert.LabelWidth = LabelWidth
        Fz_TechnischerWert.LabelWidth = LabelWidth

    End Sub

    ''' <summary>
    '''     Die Standardwerte der Last auslesen
    ''' </summary>
    ''' <value>Die Standardwerte der Last</value>
    Public ReadOnly Property FZ As DriveControl.Einheiten.TechnischerWert
        Get
            ' Reads the Fz control's value on each call instead of caching it, so
            ' FillDriveControlEntityInstance, GetLast and DruckObjekte always see the current
            ' input.
            Return Fz_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Counterpart to FZ for the FS control. GetLast pairs it with
    ''' ZugkraftreduzierungTransportrollen.
    ''' </summary>
    Public ReadOnly Property FS As DriveControl.Einheiten.TechnischerWert
        Get
            Return FS_TechnischerWert.TechnischerWert
        End Get
    End Property


    ''' <summary>
    ''' One handler serves both controls and passes Empty args, so subscribers cannot tell which
    ''' value changed and must reread FZ and FS.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles FS_TechnischerWert.ValueChanged, Fz_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Runs only when the Lazy created in the constructor is first read. By then
    ''' InitializeComponent has created the two controls it references. Both result keys map to the
    ''' same pair of controls, so hovering either the maximum or the mean output torque result
    ''' highlights both Fz and FS.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        Return New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)) From {
        {
            New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"),
            DirectCast({Fz_TechnischerWert, FS_TechnischerWert}, IEnumerable(Of IHighlightErgebnisHover))
            },
        {
            New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"),
            DirectCast({Fz_TechnischerWert, FS_TechnischerWert}, IEnumerable(Of IHighlightErgebnisHover))
            }
                    }
    End Function

    ''' <summary>
    ''' Raised only from TechnischeWerte_ValueChanged, that is, after a change in either value
    ''' control.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    ''' <summary>
    ''' Read-only auto-property, set once in the constructor through its backing field, so the
    ''' mapping is built at most once per control.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' The getter returns whatever was last assigned, including Nothing. Screen tips change only
    ''' when the setter gets past its null check.
    ''' </summary>
    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).LetzteKalkulation
        Set(value As RegelstreckeKalkuliertEventArgs)
            _letzteKalkulation = value

            ' The null-conditional makes both a Nothing argument and a missing Regelstrecke return
            ' early, which leaves the previously set screen-tip images in place.
            If _letzteKalkulation?.Regelstrecke Is Nothing Then
                Return
            End If

            ' The app type and the winding type choose one of four image pairs. For example,
            ' Kontaktwickler with eSpule gives Kontaktwickler_Spule_Zugkraft for Fz and
            ' Kontaktwickler_Spule_Zugkraftreduzierung_Transportrollen for FS. The outer Select
            ' has no Case Else, so any other app type leaves the images unchanged.
            Select Case Me.GetNorrovioApps.AppType
                Case DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler
                    Select Case Me.GetDriveControlEntity.WickelArt
                        Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                            ScreenTipExtender1.SetScreenTipImage(Fz_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Zugkraft)
                            ScreenTipExtender1.SetScreenTipImage(FS_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Zugkraftreduzierung)
                        Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                            ScreenTipExtender1.SetScreenTipImage(Fz_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Zugkraft)
                            ScreenTipExtender1.SetScreenTipImage(FS_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Zugkraftreduzierung)
                        Case Else
                            ' Thrown for any winding type other than eBand or eSpule. At that
                            ' point the new calculation has already been stored in
                            ' _letzteKalkulation.
                            Throw New UnhandledEnumValueException(Me.GetDriveControlEntity.WickelArt)
                    End Select
                ' Same two winding types as above, but the FS tips use the transport-roller
                ' images.
                Case DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler

                    Select Case Me.GetDriveControlEntity.WickelArt
                        Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                            ScreenTipExtender1.SetScreenTipImage(Fz_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Zugkraft)
                            ScreenTipExtender1.SetScreenTipImage(FS_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Zugkraftreduzierung_Transportrollen)
                        Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                            ScreenTipExtender1.SetScreenTipImage(Fz_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Zugkraft)
                            ScreenTipExtender1.SetScreenTipImage(FS_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Zugkraftreduzierung_Transportrollen)
                        Case Else
                            Throw New UnhandledEnumValueException(Me.GetDriveControlEntity.WickelArt)
                    End Select

            End Select

        End Set
        Get
            Return _letzteKalkulation
        End Get
    End Property

    ''' <summary>
    ''' Always reports LastTyp.Last for this control.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return Serialization.LastTyp.Last
        End Get
    End Property

    ''' <summary>
    ''' Overwrites only Fz and Fs on the given entity and leaves its other members untouched.
    ''' Passing Nothing fails at the first assignment.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Wickler.Wickler) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).FillDriveControlEntityInstance
        With driveControlEntityInstance
            .Fz = FZ.GetKalkWert
            .Fs = FS.GetKalkWert
        End With
    End Sub

    ''' <summary>
    '''     Setzt die Last auf Standardwerte zurück
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        ' Both value controls go back to their own reset values; this method holds no defaults of
        ' its own.
        Fz_TechnischerWert.ResetValue()
        FS_TechnischerWert.ResetValue()
    End Sub

    Public Sub SetDefaults() Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).SetDefaults
    End Sub

    ''' <summary>
    '''     Füllt die Daten der Serialisierungsklassen
    ''' </summary>
    ''' <remarks>Fabrik Pattern</remarks>
    Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        ' Stores Fz as Zugkraft and FS as ZugkraftreduzierungTransportrollen. SetLast reads the
        ' same two members back, so this pairing must stay the same in both methods.
        Return New Serialization.V5.Regelstrecke.LastObjekte.Wickler.Last With {
            .Zugkraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(FZ),
            .ZugkraftreduzierungTransportrollen = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(FS)
            }
    End Function

    ''' <summary>
    '''     Füllt die Daten der Serialisierungsklassen
    ''' </summary>
    ''' <param name="lastEntity">Liefert die <see cref="Serialization.V5.Regelstrecke.Last" /> Informationen</param>
    ''' <remarks>Fabrik Pattern</remarks>
    Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' DirectCast throws InvalidCastException if any other LastObjekt subtype is passed in. A
        ' Nothing lastEntity passes the cast and then fails at the member access.
        Dim lastEntityWickler = DirectCast(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Wickler.Last)

        ' Each stored value is converted with the target control's own MassID, so it arrives in
        ' the unit system that control expects.
        Fz_TechnischerWert.TechnischerWert = lastEntityWickler.Zugkraft.ToDriveControl(Fz_TechnischerWert.MassID)
        FS_TechnischerWert.TechnischerWert = lastEntityWickler.ZugkraftreduzierungTransportrollen.ToDriveControl(FS_TechnischerWert.MassID)

    End Sub

    ''' <summary>
    ''' These are the same two app types the LetzteKalkulation setter handles with screen tips.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).ZugeordneteApplikationen
        Get
            Return {
                DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler,
                DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler
                }
        End Get
    End Property

    ''' <summary>
    ''' The three load cases this control is offered for: constant speed, triangular profile and
    ''' trapezoidal profile.
    ''' </summary>
    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).ZugeordneteLastfälle
        Get
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl,
                DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Dreieckbetrieb,
                DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb}
        End Get
    End Property

    ''' <summary>
    '''     Die zu druckenden Informationen eines Druckssteuereslements auslesen
    ''' </summary>
    ''' <value>Die Druckinformationen</value>
    Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            'Standardwerte der Last in anzeigeeinheiten umrechnen
            Dim fzAnzeige As DriveControl.Einheiten.TechnischerWert = Fz_TechnischerWert.TechnischerWert.ToAnzeigeWert
            ' Both values are turned into display values first, so the printed number and unit
            ' come from the display form rather than the calculation form.
            Dim fsAnzeige As DriveControl.Einheiten.TechnischerWert = FS_TechnischerWert.TechnischerWert.ToAnzeigeWert

            ' The order of adding sets the print order: Fz first, then FS.
            Dim druckObjekts As New List(Of DruckElement)

            ' Each element carries a key, a label with subscript markup, the number formatted by
            ' the shared ZahlenformatManager, and the unit text.
            druckObjekts.Add(New DruckElement("norrovio_lblWFz", "F<sub>Z</sub>",
                                              DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(fzAnzeige.Wert), fzAnzeige.Einheit.Einheit))
            druckObjekts.Add(New DruckElement("norrovio_lblWFs", "F<sub>S</sub>",
                                              DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(fsAnzeige.Wert), fsAnzeige.Einheit.Einheit))

            Return druckObjekts
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' Returns Nothing, so no header text is supplied for this block.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language code that the print output uses for this block's title.
            Return "Regelstrecke_Last"
        End Get
    End Property
End Class
End Namespace
