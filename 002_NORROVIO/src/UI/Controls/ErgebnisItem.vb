' A WinForms user control that shows one calculation result through its child ProgressBar and, in
' admin mode, a picture box that marks whether a comparison of that result passed. The value,
' label text and bar type are not stored here; each property reads and writes the child bar. A
' comparison is shown in two steps: the caller assigns ComparisonResult and then switches
' IsLoading from True to False, which draws the icon and tooltip. Mouse hover and leave on the
' inner bar are forwarded to the application as hover-state events that carry this item, and the
' handlers are detached when the control is disposed.
Imports System.ComponentModel
Imports System.Text
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports Nova.Expressions.Evaluator
Imports NORROVIO.UnitTesting

Namespace UI.Controls
Public Class ErgebnisItem

    Implements IScreenTipSupportControl

#Disable Warning BC42105 ' Funktion gibt nicht alle Codepfade einen Wert zurück
#Disable Warning BC42106 ' Funktions-'Eigenschaftenwerte zurück
    ''' <summary>
    ''' Sets the group before calling Init, because Init looks up the measure from
    ''' ErgebnisItemGruppe together with the name. The result is assigned last, after MassID is
    ''' already set on the bar.
    ''' </summary>
    Public Shared Function CreateErgebnisItem(ByVal ergebnis As KalkulationsErgebnis) As ErgebnisItem

        Dim result = New ErgebnisItem With {.ErgebnisItemGruppe = ergebnis.Key.Gruppe, .Text = ergebnis.Kurzzeichen}

        result.Init(ergebnis.Key.Name)
        result.Ergebnis = ergebnis

        Return result

    End Function
#Enable Warning BC42106 ' Funktions-'Eigenschaftenwerte zurück
#Enable Warning BC42105 ' Funktion gibt nicht alle Codepfade einen Wert zurück

    ''' <summary>
    ''' Set only by Init. It stays Nothing until Init is called, and GetKalkulationsErgebnisKey then
    ''' uses Nothing as the name.
    ''' </summary>
    Private _ergebnisItemName As String
    Protected Overrides ReadOnly Property DefaultMargin As Padding = New Padding(0, 2, 0, 2)

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Applies the overridden 0,2,0,2 margin to the instance. Without this line the override
        ' alone would not change Margin.
        Margin = DefaultMargin

        AddHandler ProgressBar.ProgressBar.MouseHover, AddressOf ProgressBar_ProgressBar_MouseHover
        AddHandler ProgressBar.ProgressBar.MouseLeave, AddressOf ProgressBar_ProgressBar_MouseLeave

        ' At design time the picture box gets a sample image so it can be seen in the designer. At
        ' runtime it is visible only in admin mode, and the IsLoading setter depends on that.
        If Nova.UI.Extensions.IsDesignTime(Me, DesignMode) Then

            ' Während der Designzeit die Bilder zuweisen
            ComparisonResultPictureBox.SvgImage = My.Resources.ValidSvg

        Else

            ComparisonResultPictureBox.Visible = CommandLine.Adminmodus
            ComparisonResultToolTip.ToolTipTitle = gApp.Language.Text("NORROVIO_Ergebnisvergleich_ToolTipTitel")

        End If

    End Sub

    ''' <summary>
    ''' Kalkulationsergebnis dieses Items
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property Ergebnis As KalkulationsErgebnis
        Get
            ' Stored only in the child bar, so Reset on the bar affects what this property
            ' returns.
            Return ProgressBar.ErgebnisItem
        End Get

        Set(value As KalkulationsErgebnis)
            ProgressBar.ErgebnisItem = value
        End Set

    End Property

    ''' <summary>
    ''' Label-Text dieses Items
    ''' </summary>
    <Bindable(True), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return ProgressBar.Text
        End Get

        Set(value As String)
            ProgressBar.Text = value
        End Set

    End Property

    <Browsable(True)>
    Public Property ErgebnisItemGruppe As KalkulationsErgebnisItemGruppe


    ''' <summary>
    ''' Read-only from outside and filled in only through Init.
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property ErgebnisItemName As String
        Get
            Return _ergebnisItemName
        End Get
    End Property


    ''' <summary> Some ErgebnisComparisonResult if correctly initialized for comparison; otherwise null 
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property ComparisonResult As ErgebnisComparisonResult

    ''' <remarks> Implementing IScreenTipSupportControl </remarks>
    Public ReadOnly Property ScreenTipControls As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            ' Exposes only the child bar, so screen tips attach to the bar and not to the
            ' comparison icon.
            Return {ProgressBar}
        End Get
    End Property

    ''' <summary>
    ''' If true, the comparison result is currently being loaded and/or determined
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    <DefaultValue(False)>
    Public Property IsLoading As Boolean
        Get
            ' While the spinner is hidden the getter reports False, whatever the spinner's own
            ' waiting state is.
            If Not ComparisonResultLadekringel.Visible Then Return False
            Return ComparisonResultLadekringel.IsWaiting
        End Get
        Set(value As Boolean)

            ' Nur reagieren, wenn auch Ladekringel sichtbar und Wert sich geändert hat
            If ComparisonResultLadekringel.Visible AndAlso
                   ComparisonResultLadekringel.IsWaiting <> value Then

                ' The setter does nothing unless the spinner is visible and the value actually
                ' changes. Setting True twice therefore does not restart the spinner.
                If value Then

                    ' Kringel einschalten, Image ausblenden
                    ComparisonResultPictureBox.Image = Nothing
                    ComparisonResultLadekringel.ResetWaiting()
                    ComparisonResultLadekringel.StartWaiting(True)

                Else

                    ' ComparisonResult must be assigned before IsLoading becomes False, because
                    ' only this branch reads it. When it is Nothing, both the icon and the tooltip
                    ' are cleared.
                    If ComparisonResult Is Nothing Then
                        ComparisonResultPictureBox.Image = Nothing
                        ComparisonResultToolTip.SetToolTip(ComparisonResultPictureBox, Nothing)
                    Else
                        If ComparisonResult.IsOk Then
                            ComparisonResultPictureBox.SvgImage = My.Resources.ValidSvg
                            ComparisonResultToolTip.ToolTipIcon = ToolTipIcon.Info
                        Else
                            ComparisonResultPictureBox.SvgImage = My.Resources.WarningSvg
                            ComparisonResultToolTip.ToolTipIcon = ToolTipIcon.Warning
                        End If

                        ComparisonResultToolTip.SetToolTip(ComparisonResultPictureBox, GetComparisonResultToolTipContent(ComparisonResult))
                    End If

                    ' The spinner is stopped only after the icon and tooltip are set, so the
                    ' picture box is not left empty between the two steps.
                    ComparisonResultLadekringel.StopWaiting()

                End If

            End If

        End Set
    End Property

    ''' <summary>
    ''' Builds two lines, for example "Expected:" followed by two tabs and the expected value, then
    ''' "Actual:" followed by one tab and the actual value. Each line ends with a line break.
    ''' </summary>
    Private Shared Function GetComparisonResultToolTipContent(result As ErgebnisComparisonResult) As String

        Dim sb = New StringBuilder

        sb.Append(gApp.Language.Text("NORROVIO_Ergebnisvergleich_ErwarteterWert"))
        sb.Append(":")
        sb.Append(vbTab)
        sb.Append(vbTab)
        sb.AppendLine(GetKalkulationsErgebnisString(result.Expected))

        sb.Append(gApp.Language.Text("NORROVIO_Ergebnisvergleich_TatsaechlicherWert"))
        sb.Append(":")
        sb.Append(vbTab)
        sb.AppendLine(GetKalkulationsErgebnisString(result.Actual))

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Returns "-" for a missing side. Otherwise it gives the display value, formatted by the
    ''' number format manager with its display unit, followed by the unformatted Wert and the
    ''' result's own Einheit in parentheses.
    ''' </summary>
    Private Shared Function GetKalkulationsErgebnisString(ByVal kalkulationsErgebnis As KalkulationsErgebnis) As String

        If kalkulationsErgebnis Is Nothing Then Return "-"

        Dim tw As DriveControl.Einheiten.TechnischerWert = kalkulationsErgebnis.ToAnzeigeWert
        Dim sb = New StringBuilder

        sb.Append(GetWertEinheitString(DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(tw.Wert), tw.Einheit))
        sb.Append(" (")
        sb.Append(GetWertEinheitString(kalkulationsErgebnis.Wert.ToString, kalkulationsErgebnis.Einheit))
        sb.Append(")")

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Joins the value and the unit symbol with a single space.
    ''' </summary>
    Private Shared Function GetWertEinheitString(ByVal wert As String, einheit As Einheit) As String

        Dim sb = New StringBuilder

        sb.Append(wert)
        sb.Append(" ")
        sb.Append(einheit.Einheit)

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Type: AuslastungsbalkenTyp
    ''' </summary>
    <Browsable(True)>
    <DefaultValue(0)>
    Public Property AuslastungsbalkenTyp() As NORROVIO.DriveControl.Enums.AuslastungsbalkenTyp
        Get
            Return ProgressBar.AuslastungsbalkenTyp
        End Get

        Set(value As NORROVIO.DriveControl.Enums.AuslastungsbalkenTyp)
            ProgressBar.AuslastungsbalkenTyp = value
        End Set

    End Property

    ''' <summary>
    ''' Überschreibt standardmäßiges ScaleControl. Verhindert Anwendung des Scalings auf Margin und Padding
    ''' </summary>
    Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)

        'Preserve current padding values
        Dim savedPadding = Padding
        ' Both values are saved before the base call scales the control.
        Dim savedMargin = Margin

        MyBase.ScaleControl(factor, specified)

        'Restore current padding values, as ScaleControl doesn't support partial scaling
        Padding = savedPadding
        ' Restoring both values after the base call keeps the fixed margin and padding, so only
        ' size and location are scaled.
        Margin = savedMargin

    End Sub

    Public Sub Init(ByVal itemName As String)

        _ergebnisItemName = itemName

        ' Depends on ErgebnisItemGruppe already being set, because the measure is looked up from
        ' the group and the name together.
        ProgressBar.MassID = DriveControl.Einheiten.Einheitensystem.Instance.GetMaß(ErgebnisItemGruppe, _ergebnisItemName)

    End Sub

    ''' <summary>
    ''' Setzt den internen Wert zurück
    ''' </summary>
    Public Sub Reset()
        ' Passed on to the child bar, which holds the value.
        ProgressBar.Reset()
    End Sub

    Public Function GetKalkulationsErgebnisKey() As KalkulationsErgebnisKey
        ' Built again from the group and name on each call. For items made by CreateErgebnisItem
        ' it equals the key of the result they were created from.
        Return New KalkulationsErgebnisKey(ErgebnisItemGruppe, ErgebnisItemName)
    End Function

    ''' <summary>
    ''' Actual event subscription - we're handling de-subscription automatically!
    ''' </summary>
    Private Sub ProgressBar_ProgressBar_MouseHover(ByVal sender As Object, ByVal e As EventArgs)

        ' Passes the inner bar as sender and this item in the event args, so handlers can tell
        ' which result item is hovered.
        Application.RaiseErgebnisItemHoverStateChanged(sender, New ErgebnisItemHoveringStateChangedEventArgs(Me, True))

    End Sub

    Private Sub ProgressBar_ProgressBar_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)

        Application.RaiseErgebnisItemHoverStateChanged(sender, New ErgebnisItemHoveringStateChangedEventArgs(Me, False))

    End Sub

    ' Es kann nötig sein Events zu unsubscriben...
    Public Sub Me_Disposed() Handles MyBase.Disposed

        ' Detaches the handlers added in the constructor, using the same inner control and the
        ' same delegates.
        RemoveHandler ProgressBar.ProgressBar.MouseHover, AddressOf ProgressBar_ProgressBar_MouseHover
        RemoveHandler ProgressBar.ProgressBar.MouseLeave, AddressOf ProgressBar_ProgressBar_MouseLeave

    End Sub

End Class

''' <summary>
''' Event data for hover changes that carries the item whose bar was entered or left.
''' </summary>
Public Class ErgebnisItemHoveringStateChangedEventArgs
    Inherits ValueChangedEventArgs(Of Boolean)

    Public ReadOnly Property ErgebnisItem As ErgebnisItem

    Public Sub New(ByVal ergebnisItem As ErgebnisItem, ByVal hovered As Boolean)

        ' Passes Not hovered and hovered to the base, so the two Boolean values always differ. The
        ' third argument is always True.
        MyBase.New(Not hovered, hovered, True)

        _ErgebnisItem = ergebnisItem

    End Sub

End Class
End Namespace
