' Part of the Regelstrecke control that fills the gearbox option drop-downs and checks whether the
' motor fits the gearbox. GetriebeOptionenAktualisieren goes through each gearbox field in
' _getriebeEigenschaften and binds its drop-down to the options the filter returns for the current
' language. It then selects the stored option and colours the drop-down.
' GeometrieabgleichDurchführen turns the result codes of the motor-mounting check into messages.
' Context menus on the drive-train pictures and gauges are suppressed.
Imports Nova.Numerics
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Nova.LanguageSetter

Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Manager.Sprache
Imports NORROVIO.UI.Manager.Regelstrecke
Imports NORROVIO.UI.Information
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls.Infrastructure
Imports NORROVIO.UI.Zubehoer
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.Lib.Filter
Imports NORROVIO.UI.Inbetriebnahme.Ablauf
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.DriveControl.Messwerte
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Entities.Kollisionen
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.UI.Dialoge
Imports NORROVIO.DriveControl
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Filter.Getriebefilter
Imports Nova.Extensions

Namespace UI.Controls

    Partial Public Class Regelstrecke
        Inherits NorrovioControl

#Region "Events"
        ''' <summary>
        ''' Signature handlers must match when subscribing to the event that opens one of the
        ''' Messuhr gauges.
        ''' </summary>
        Public Delegate Sub MessuhrOeffnenEventHandler(sender As Object, e As MessuhrOeffnenEventArgs)
#End Region

#Region "Methoden"
        ''' <summary>
        ''' Sucht geeignete Optionen für das Antriebsystem und weist diese zur Auswahl zu.
        ''' </summary>
        Private Sub GetriebeOptionenAktualisieren()
            For Each eigenschaft In _getriebeEigenschaften.Value
                Dim getriebefeld = eigenschaft.Key
                Dim getriebeWert = eigenschaft.Value

                ' DataSource is set before SelectedValue, so the selected value can be matched
                ' against the options just bound for this field.
                getriebeWert.DataSource = GetriebeOptionenFilter.VerfuegbareGetriebeOptionen(getriebefeld, Main.gApp.Language)
                getriebeWert.SelectedValue = GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(getriebefeld).OptionSelector(Getriebe)
                ' The colour depends on the red flag for the field, the value the filter holds as
                ' selected, and the list of available options.
                SetDropDownFarbe(getriebeWert, GetriebeColorManager.GetriebeOptionRot(getriebefeld), GetriebeOptionenFilter.AusgewaehlterWert(getriebefeld), GetriebeOptionenFilter.VerfuegbareGetriebeOptionen(getriebefeld, Main.gApp.Language))
            Next

        End Sub

        ''' <summary>
        ''' Unterdrückt das Anzeigen des Kontextmenüs über die Regelstreckenelemente.
        ''' </summary>
        Private Sub RegelstreckenElemente_ContextMenuOpening(sender As Object, e As CancelEventArgs) Handles LastPictureBox.ContextMenuOpening, VerbindungselementMotorGetriebePictureBox.ContextMenuOpening, VerbindungselementGetriebeLastPictureBox.ContextMenuOpening, MotorPictureBox.ContextMenuOpening, Messuhr5.ContextMenuOpening, Messuhr4.ContextMenuOpening, Messuhr3.ContextMenuOpening, Messuhr2.ContextMenuOpening, Messuhr1.ContextMenuOpening, Messuhr0.ContextMenuOpening, GetriebePictureBox.ContextMenuOpening
            ' Cancelling here blocks the context menu for every picture box and Messuhr gauge
            ' listed in Handles.
            e.Cancel = True
        End Sub

#End Region

#Region "Felder"


#End Region

#Region "Getriebe"

        Private Function Motordurchmesser(m As MotorwellenDurchmesser) As Boolean
            ' True only when all three values match: the shaft diameter against the motor, and D30
            ' and OP_Spa against the gearbox.
            Return m.Dw = Motor.DMotorwelle AndAlso m.D30 = Getriebe.D30 AndAlso m.OP_Spa = Getriebe.OP_Spa
        End Function

        ''' <summary>
        ''' As an iterator, this method does not run the check until the caller enumerates it, and
        ''' each new enumeration runs the check again.
        ''' </summary>
        Private Iterator Function GeometrieabgleichDurchführen() As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung)
            ' ToArray evaluates the check once, so the following Contains and Any calls all test
            ' the same result list.
            Dim result = GetriebeGeometrieabgleich.MotorEinbauPrüfen(Motor, Getriebe).ToArray

            If result.Contains(GeometrieabgleichResult.MotorwelleZuBreit) Then
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Geometrieabgleich_MotorwelleZuBreit")
            End If
            If result.Contains(GeometrieabgleichResult.MotorwelleZuKurz) Then
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Geometrieabgleich_MotorwelleZuKurz")
            End If
            If result.Contains(GeometrieabgleichResult.ZentrierdurchmesserZuKlein) Then
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Geometrieabgleich_ZentrierdurchmesserZuKlein")
            End If
            If result.Contains(GeometrieabgleichResult.ZentrierDurchmesserZuGroß) Then
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Geometrieabgleich_ZentrierdurchmesserZuGross")
            End If
            If result.Contains(GeometrieabgleichResult.BiegemomentNichtZulässig) Then
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Geometrieabgleich_BiegemomentNichtZulaessig")
            End If
            ' The summary message comes after the detail messages whenever any result exists. For
            ' example, the result {MotorwelleZuKurz} yields ZuKurz and then MotorNichtAnbaubar,
            ' and an empty result yields no messages.
            If result.Any Then
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Geometrieabgleich_MotorNichtAnbaubar")
            End If
        End Function


#End Region

    End Class
End Namespace
