' A Windows Forms control that edits the material data of a winder load: B, S and Roh, each held
' in its own technical-value child control. A change in any of the three is passed on as a single
' ValueChanged event. The values go to the calculation entity through
' FillDriveControlEntityInstance, to serialization through GetLast, and back from a saved Material
' through SetLast. Setting LetzteKalkulation picks the screen-tip images for B and S from the
' active application and the winding kind. Reset clears all three fields and then restores the
' defaults for B and S.
Option Strict On
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Wickler
Imports NORROVIO.Extensions

Namespace UI.Last.Controls.Wickler
''' <summary>
''' The Windows Forms designer treats ValueChanged as the default event, so double-clicking the
''' control in the designer wires up a handler for it.
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Material
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler)

#Region "BindableProperties"
    ''' <summary>
    ''' The event is always raised with LastControlValueChangedEventArgs.Empty, so listeners must
    ''' read B, S and Roh again to find out what changed.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl.ValueChanged


    ''' <summary>
    ''' One label width is shared by all three fields so that their input boxes line up in a column.
    ''' </summary>
    Private Const LabelWidth As Integer = 25

    Public ReadOnly Property B As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.B_TechnischerWert.TechnischerWert
        End Get
    End Property
    Public ReadOnly Property S As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.S_TechnischerWert.TechnischerWert
        End Get
    End Property

    Public ReadOnly Property Roh As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.Roh_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' One handler covers all three child controls. Because it forwards empty event args, a
    ''' subscriber cannot tell which field was edited.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As [Lib].EventArgs.TechnischerWertValueChangedEventArgs) Handles B_TechnischerWert.ValueChanged, S_TechnischerWert.ValueChanged, Roh_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub
#End Region

    ''' <summary>
    ''' Gibt das Mapping aus technischem Wert und Ergebnisauflistung zurück.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
        ' Each of the two Applikation result keys is linked to the same three controls, so
        ' highlighting either result marks every material field. Dictionary.Add throws on a
        ' duplicate key, so each key may be added only once.
        Dim mapping As New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), {Me.B_TechnischerWert, Me.S_TechnischerWert, Me.Roh_TechnischerWert})
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), {Me.B_TechnischerWert, Me.S_TechnischerWert, Me.Roh_TechnischerWert})
        Return mapping
    End Function


    Public Sub New()
        InitializeComponent()
        ' Setting the height to zero collapses the layout button, so it takes no vertical space in
        ' this control.
        Me.LayoutButton.Height = 0

        ' The mapping is built on the first access to Value. It refers to the child controls, so
        ' it can only be built after InitializeComponent has created them.
        Me._TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        ' The label widths are set after InitializeComponent, so they override whatever the
        ' designer assigned.
        Me.Roh_TechnischerWert.LabelWidth = LabelWidth
        Me.B_TechnischerWert.LabelWidth = LabelWidth
        Me.S_TechnischerWert.LabelWidth = LabelWidth
    End Sub

#Region "LasterData"

    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl.Getriebe
    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl.Umgebungsbedingungen
    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl.Motor

    Public Property RegelstreckenGuid As Guid Implements ILastControl.RegelstreckenGuid

    ''' <summary>
    ''' This read-only property is assigned only in the constructor.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))) Implements ILastControl.TechnischerWertKalkulationsErgebnisKeysMapping

    Private _letzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs
    Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl.LetzteKalkulation
        Get
            Return Me._letzteKalkulation
        End Get
        Set(Value As Manager.RegelstreckeKalkuliertEventArgs)
            ' The value is stored before the screen tips are chosen. If the checks below throw,
            ' the new calculation has already been kept.
            Me._letzteKalkulation = Value

            ' When the value or its Regelstrecke is Nothing, the screen tips stay as they were.
            ' Assigning Nothing therefore only clears the stored calculation.
            If Me._letzteKalkulation?.Regelstrecke IsNot Nothing Then
                ' Only Kontaktwickler and Zentrumswickler get screen tips here. Any other AppType
                ' falls through and changes nothing. Roh never gets an image in this setter.
                Select Case Me.GetNorrovioApps.AppType
                    Case DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler

                        Select Case Me.GetDriveControlEntity.WickelArt
                            Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                                Me.ScreenTipExtender1.SetScreenTipImage(Me.B_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Bahnbreite)
                                Me.ScreenTipExtender1.SetScreenTipImage(Me.S_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Materialdicke)
                            Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                                Me.ScreenTipExtender1.SetScreenTipImage(Me.B_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Bahnbreite)
                                Me.ScreenTipExtender1.SetScreenTipImage(Me.S_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Materialdicke)
                            Case Else
                                ' A WickelArt other than eBand or eSpule makes the property setter
                                ' throw.
                                Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.GetDriveControlEntity.WickelArt)
                        End Select
                    Case DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler
                        Select Case Me.GetDriveControlEntity.WickelArt
                            Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                                Me.ScreenTipExtender1.SetScreenTipImage(Me.B_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Bahnbreite)
                                Me.ScreenTipExtender1.SetScreenTipImage(Me.S_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Materialdicke)
                            Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                                Me.ScreenTipExtender1.SetScreenTipImage(Me.B_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Bahnbreite)
                                Me.ScreenTipExtender1.SetScreenTipImage(Me.S_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Materialdicke)
                            Case Else
                                Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.GetDriveControlEntity.WickelArt)
                        End Select
                End Select
            End If
        End Set
    End Property
#End Region

    Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            ' This control always reports the Material load type, whatever values it holds.
            Return Serialization.LastTyp.Material
        End Get
    End Property


    ''' <summary>
    ''' Each value is converted with GetKalkWert and written into the caller's entity. No other
    ''' fields of that entity are touched.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Wickler.Wickler) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).FillDriveControlEntityInstance
        driveControlEntityInstance.B = Me.B.GetKalkWert
        driveControlEntityInstance.S = Me.S.GetKalkWert
        driveControlEntityInstance.Roh = Me.Roh.GetKalkWert
    End Sub

    ''' <summary>
    ''' Only B and S receive standard values. Roh keeps whatever ResetValue left in it.
    ''' </summary>
    Private Sub SetDefaults() Implements NORROVIO.UI.Controls.IContainerInformation.SetDefaults
        Me.B_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Bahnbreite
        Me.S_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Materialdicke
    End Sub

    ''' <summary>
    ''' The order matters: clearing first and then applying defaults leaves B and S at their
    ''' standard values. Doing it the other way round would wipe those defaults.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        Me.B_TechnischerWert.ResetValue()
        Me.S_TechnischerWert.ResetValue()
        Me.Roh_TechnischerWert.ResetValue()

        Me.SetDefaults()
    End Sub

    ''' <summary>
    ''' A new serialization object is built on every call from the current values. B maps to
    ''' Bahnbreite, S to Materialdicke and Roh to Materialdichte.
    ''' </summary>
    Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim material As New Serialization.V5.Regelstrecke.LastObjekte.Wickler.Material
        With material
            .Bahnbreite = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.B)
            .Materialdicke = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.S)
            .Materialdichte = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Roh)
        End With

        Return material
    End Function

    Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' DirectCast throws an InvalidCastException if the caller passes any LastObjekt that is
        ' not a Wickler Material.
        Dim material = DirectCast(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Wickler.Material)

        With material
            ' Each saved value is converted using the MassID of the control that receives it, so
            ' the restored value matches the measure that field expects.
            Me.B_TechnischerWert.TechnischerWert = .Bahnbreite.ToDriveControl(Me.B_TechnischerWert.MassID)
            Me.S_TechnischerWert.TechnischerWert = .Materialdicke.ToDriveControl(Me.S_TechnischerWert.MassID)
            Me.Roh_TechnischerWert.TechnischerWert = .Materialdichte.ToDriveControl(Me.Roh_TechnischerWert.MassID)
        End With
    End Sub

    ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastControl.ZugeordneteApplikationen
        Get
            ' A new array with both winder applications is returned on each access. These are the
            ' same two applications that LetzteKalkulation handles.
            Return {
                DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler,
                DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler
            }
        End Get
    End Property

    ReadOnly Property ZugeordneteLastfälle() As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastControl.ZugeordneteLastfälle
        Get
            ' The control applies to every Lastfall value, with none excluded.
            Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)()
        End Get
    End Property

    ReadOnly Property DruckObjekte() As List(Of Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim elemente As New List(Of Drucken.DruckElement)

            ' Values are converted to display form first, so the printed number and unit match
            ' what the user sees rather than the calculation value.
            Dim anzeigewertB = Me.B_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim anzeigewertS = Me.S_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim anzeigewertRoh = Me.Roh_TechnischerWert.TechnischerWert.ToAnzeigeWert

            ' Each print element combines a label key, the formula symbol, the number formatted by
            ' the shared ZahlenformatManager, and the unit text.
            elemente.Add(New Drucken.DruckElement("norrovio_lblWBb", "b", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(anzeigewertB.Wert), anzeigewertB.Einheit.Einheit))
            elemente.Add(New Drucken.DruckElement("norrovio_lblWSMat", "s", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(anzeigewertS.Wert), anzeigewertS.Einheit.Einheit))
            elemente.Add(New Drucken.DruckElement("norrovio_lblWRoh", "ρ", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(anzeigewertRoh.Wert), anzeigewertRoh.Einheit.Einheit))

            Return elemente
        End Get
    End Property

    ReadOnly Property HeaderInfo As String Implements IUcDisplayInfo.HeaderInfo
        Get
            ' No header text is supplied. Callers receive Nothing and must handle it.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' This language code is the key used to look up the print caption for this block.
            Return "Regelstrecke_Material"
        End Get
    End Property
End Class
End Namespace
