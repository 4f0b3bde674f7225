' Windows Forms control for the transport-roller values of a winder load: diameter DT, mass
' inertia JT and roller count NT. Edits in any of the three inputs, and an accepted result from
' the inertia calculator dialog, reach the parent as one ValueChanged event.
' FillDriveControlEntityInstance copies the values into the drive-control winder entity. GetLast
' and SetLast convert them to and from the V5 serialization object, and DruckObjekte formats them
' for printing. Setting LetzteKalkulation picks screen-tip images from the application type and
' the winding type.
Imports System.Linq
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.Wickler
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.UI.Last.Controls.Wickler
Imports NORROVIO.UI.Manager
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Controls
Imports PELNOVAN.Tools
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.Extensions

Namespace UI.Last.Controls.Wickler
<System.ComponentModel.DefaultEvent("ValueChanged")> Partial Public Class Transportrollen
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements ILastSteuerelement,
        IDruckSteuerelement,
        ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler)

    ''' <summary>
    ''' Shared label width for the three input fields, so their labels line up.
    ''' </summary>
    Private Const LabelWidth As Int32 = 25
    ''' <summary>
    ''' System from the inertia calculator. It stays Nothing until the calculator is confirmed or
    ''' SetLast runs. It is handed back to the dialog so earlier input reappears, and GetLast saves
    ''' it.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As Gesamtsystem
    ''' <summary>
    ''' Backing field for LetzteKalkulation.
    ''' </summary>
    Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    ''' <summary>
    ''' Wrapped in Lazy so the mapping is built only on first access through the interface property.
    ''' </summary>
    Private _TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))

    Sub New()
        Me.InitializeComponent()

        ' Combobox Anzahl Transportrollen
        Me.NTDropDown.DataSource = Enumerable.Range(0, 10).ToArray()

        ' Factory passed as a delegate, so GetTechnischerWertKalkulationsErgebnisKeysMapping runs
        ' at most once per control.
        Me._TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        Me.DT_TechnischerWert.LabelWidth = LabelWidth
        Me.JT_TechnischerWert.LabelWidth = LabelWidth
        Me.NTDropDown.LabelWidth = LabelWidth
    End Sub

    Public ReadOnly Property DT As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.DT_TechnischerWert.TechnischerWert
        End Get
    End Property

    Public ReadOnly Property JT As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.JT_TechnischerWert.TechnischerWert
        End Get
    End Property

    Public ReadOnly Property NT As DriveControl.Einheiten.TechnischerWert
        Get
            ' With no selection the count is treated as 0, rather than failing in CDbl on Nothing.
            If Me.NTDropDown.SelectedValue Is Nothing Then
                Return New DriveControl.Einheiten.TechnischerWert(0)
            Else
                ' The data source holds the Int32 values 0 to 9, so a selection of 3 becomes the
                ' value 3.0.
                Return New DriveControl.Einheiten.TechnischerWert(CDbl(Me.NTDropDown.SelectedValue))
            End If
        End Get
    End Property

    Private Sub BerechneJTButton_Click(sender As Object, e As EventArgs) Handles BerechneJTButton.Click
        ' Wait cursor while the calculator dialog is created and shown.
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' The Using block disposes the dialog whether it is confirmed or cancelled.
        Using fmMassentraegheitsrechner As New NORROVIO.UI.Rechner.MassentraegheitsRechner(False, True)
            ' Passes the stored system, possibly Nothing, so the dialog can start from the
            ' previous input.
            fmMassentraegheitsrechner.GesamtSystem = Me._massenTraegheitGesamtsystem
            If fmMassentraegheitsrechner.ShowDialog(Me) = DialogResult.OK Then
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                ' Only on OK are the stored system and JT replaced. A cancel leaves both untouched
                ' and raises no event.
                Me._massenTraegheitGesamtsystem = fmMassentraegheitsrechner.GesamtSystem
                ' The calculator's total inertia becomes JT's calculation value, overwriting any
                ' value entered by hand.
                Me.JT_TechnischerWert.KalkWert = Me._massenTraegheitGesamtsystem.Entity.Traegheit
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Benachrichtigung des Parent Objekts über Wertänderungen
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As System.EventArgs) Handles NTDropDown.SelectedValueChanged, DT_TechnischerWert.ValueChanged, JT_TechnischerWert.ValueChanged
        ' Serves all three inputs. Sender and arguments are dropped, so the parent gets empty
        ' arguments and cannot tell which field changed.
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
        ' No result keys are linked to fields here, so the dictionary is always empty and nothing
        ' in this control gets result highlighting.
        Return New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))()
    End Function

    ''' <summary>
    ''' This and the next three properties are set by the host through ILastSteuerelement and are
    ''' not read anywhere in this control.
    ''' </summary>
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe
    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen
    Public Property Motor As DriveControl.Entities.Motor Implements ILastSteuerelement.Motor
    Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping
        Get
            Return Me._TechnischerWertKalkulationsErgebnisKeysMapping
        End Get
    End Property

    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation
      Get
        Return _letzteKalkulation
      End Get
      Set(Value As RegelstreckeKalkuliertEventArgs)
        ' The value is stored before any check, so the getter returns exactly what was set,
        ' including Nothing.
        _letzteKalkulation = Value

        ' Without a calculation or its Regelstrecke, the screen tips stay as they were.
        If _letzteKalkulation Is Nothing OrElse _letzteKalkulation.Regelstrecke Is Nothing Then Exit Property

        ' Only the Kontaktwickler and Zentrumswickler application types change the screen tips;
        ' any other type falls through with no effect.
        Select Case Me.GetNorrovioApps().AppType
          Case Applikation.Kontaktwickler
            ' The winding type is read from the entity obtained through the ILastControl(Of
            ' Wickler) interface. Band and Spule each get their own pair of images, one for DT and
            ' one for JT.
            Select Case CType(Me, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler)).GetDriveControlEntity().WickelArt
              Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                Me.ScreenTipExtender1.SetScreenTipImage(Me.DT_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Durchmesser_Transportrollen)
                Me.ScreenTipExtender1.SetScreenTipImage(Me.JT_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Massentraegheit_Transportrollen)
              Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                Me.ScreenTipExtender1.SetScreenTipImage(Me.DT_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Durchmesser_Transportrollen)
                Me.ScreenTipExtender1.SetScreenTipImage(Me.JT_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Massentraegheit_Transportrollen)
              Case Else
                ' Any winding type other than Band or Spule throws here, after the new value has
                ' already been stored.
                Throw New UnhandledEnumValueException(CType(Me, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler)).GetDriveControlEntity().WickelArt)
            End Select

          Case Applikation.Zentrumswickler
            Select Case CType(Me, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler)).GetDriveControlEntity().WickelArt
              Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                Me.ScreenTipExtender1.SetScreenTipImage(Me.DT_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Durchmesser_Transportrollen)
                Me.ScreenTipExtender1.SetScreenTipImage(Me.JT_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Massentraegheit_Transportrollen)
              Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                Me.ScreenTipExtender1.SetScreenTipImage(Me.DT_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Durchmesser_Transportrollen)
                Me.ScreenTipExtender1.SetScreenTipImage(Me.JT_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Massentraegheit_Transportrollen)
              Case Else
                Throw New UnhandledEnumValueException(CType(Me, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler)).GetDriveControlEntity().WickelArt)
            End Select
        End Select
      End Set
    End Property

#Region " Zugeordnete Applikationen "

    ''' <summary>
    ''' Zugeordnete Applikationen zu dieser Last
    ''' </summary>    
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' A new array is returned on each call, so callers cannot change a shared list.
            Return New Applikation() {
                Applikation.Zentrumswickler,
                Applikation.Kontaktwickler
            }
        End Get
    End Property

#End Region

#Region " Lastfall Implementierung "


    Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return LastTyp.Transportrollen
        End Get
    End Property


    Public ReadOnly Property ZugeordneteLastfälle As System.Collections.Generic.IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Every Lastfall value applies to this load.
            Return Tools.GetEnumValues(Of Lastfall)()
        End Get
    End Property


    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).FillDriveControlEntityInstance
        ' The calculation values of DT and JT are copied, not the display values.
        driveControlEntityInstance.DT = Me.DT.GetKalkWert
        driveControlEntityInstance.JT = Me.JT.GetKalkWert

        ' Da aktuell momentan noch alle Entitäten auch implizit die Serialisierungs-Logik enthalten, muss der Wert von nT immer am Control als einstellungen belassen werden.
        driveControlEntityInstance.nT = CInt(Me.NT.Wert)

    End Sub

#End Region

#Region " Implements IContainerInformation "

    Private Sub SetDefaults() Implements NORROVIO.UI.Controls.IContainerInformation.SetDefaults
        ' Only DT has a standard value. JT and NT are reset separately in Reset.
        Me.DT_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.DurchmesserTransportRollen
    End Sub

#End Region

#Region " Implements ILastControl "


    ''' <summary>
    ''' DT gets its standard value, JT is cleared and the count goes back to 0.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        Me.SetDefaults()
        Me.JT_TechnischerWert.ResetValue()
        ' 0 is the first entry of the 0 to 9 data source.
        Me.NTDropDown.SelectedValue = 0
    End Sub


    Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
        Dim result As New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Wickler.Transportrollen()
        ' Each field becomes a serializable TechnischerWert, including NT as a plain number.
        result.Durchmesser = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.DT)
        result.Massenträgheit = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.JT)
        result.AnzahlTransportrollen = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.NT)
        ' The null-conditional passes Nothing when no calculator system exists yet.
        result.MassentraegheitGesamtsystem = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(Me._massenTraegheitGesamtsystem?.Entity)
        Return result
    End Function


    Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
        ' The direct cast throws if the load object is not a Transportrollen object.
        Dim l As Serialization.V5.Regelstrecke.LastObjekte.Wickler.Transportrollen = CType(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Wickler.Transportrollen)
        ' Stored values are converted into the unit of each field's own MassID.
        Me.DT_TechnischerWert.TechnischerWert = l.Durchmesser.ToDriveControl(DT_TechnischerWert.MassID)
        Me.JT_TechnischerWert.TechnischerWert = l.Massenträgheit.ToDriveControl(JT_TechnischerWert.MassID)
        ' CInt rounds to the nearest whole number, with ties going to the even neighbour, so a
        ' saved 2.5 selects 2.
        Me.NTDropDown.SelectedValue = CInt(l.AnzahlTransportrollen.Wert)
        ' A Gesamtsystem is always created here, so the field is no longer Nothing after SetLast,
        ' even when the saved system is missing.
        Me._massenTraegheitGesamtsystem = New Gesamtsystem(l.MassentraegheitGesamtsystem?.InEntitaetLaden())
    End Sub


#End Region

#Region " Implements IDruckSteuerelement "

    Public ReadOnly Property DruckObjekte As List(Of Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim result As New List(Of Drucken.DruckElement)
            ' Print output uses display units, not calculation units.
            Dim dtAnzeige As DriveControl.Einheiten.TechnischerWert = Me.DT_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim jtAnzeige As DriveControl.Einheiten.TechnischerWert = Me.JT_TechnischerWert.TechnischerWert.ToAnzeigeWert


            ' The first argument is a print key, the second the label with HTML subscript, then
            ' the formatted number and the unit text.
            result.Add(New Drucken.DruckElement("norrovio_lblWDtr", "D<sub>T</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(dtAnzeige.Wert), dtAnzeige.Einheit.Einheit))
            result.Add(New Drucken.DruckElement("norrovio_lblWJtr", "J<sub>T</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(jtAnzeige.Wert), jtAnzeige.Einheit.Einheit))
            ' The roller count has no unit, so Nothing is passed for it.
            result.Add(New Drucken.DruckElement("norrovio_lblWnTr", "n<sub>T</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Me.NT.Wert), Nothing))

            Return result

        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' No header line is printed for this load.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language code for the section title in the printout.
            Return "Regelstrecke_Transportrollen"
        End Get
    End Property

#End Region


End Class
End Namespace
