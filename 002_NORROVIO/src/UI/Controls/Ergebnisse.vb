' A WinForms user control that lists calculation results in a fixed set of item controls, grouped
' under application, gearbox, pinion and motor labels, and can compare each shown result with an
' expected list. Instance members forward to shared helpers that take the IErgebnisse interface,
' so the same logic can drive any control implementing it. Setting Ergebnisse, Expected or
' IsLoading triggers the matching After...Set helper, and each helper walks every ErgebnisItem
' found under the direct child controls. FormInit in the constructor subscribes to the
' application-wide language change event and FormDisposed removes it again. Batch updates save
' IsLoading, force it to True around the loop and restore it afterwards.
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.UnitTesting
Imports NORROVIO.UI.Common
Imports NORROVIO.DriveControl.Enums
Imports NORROVIO.DriveControl
Imports Telerik.WinControls.UI

Namespace UI.Controls
Public Class Ergebnisse
    Implements IErgebnisse

#Region "Events"

    ''' <summary>
    ''' Raised on every change of the panel's vertical scrollbar value, including changes made
    ''' through ScrollValue, with the new value reported as a ThumbPosition vertical scroll so a
    ''' host can follow the position.
    ''' </summary>
    Public Event ScrollValueChanged As EventHandler(Of ScrollEventArgs)

#End Region 'Events

#Region "Constructors"

    ''' <summary>
    ''' Both handlers attached here are detached in Me_Disposed. FormInit must come after
    ''' InitializeComponent because ErgebnisItemNamenSetzen calls Init on item controls created
    ''' there.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler CType(Me.ScrollablePanel.VerticalScrollbar, RadScrollBar).ValueChanged, AddressOf ScrollablePanel_VerticalScrollbar_ValueChanged

        FormInit(Me, AddressOf SetTranslations)

    End Sub

#End Region 'Constructors

#Region "Private Members"

    ''' <summary>
    ''' Backing field for IsLoading; it is True while a batch update over the item controls is
    ''' running.
    ''' </summary>
    Private _isLoading As Boolean
    ''' <summary>
    ''' Current results; Nothing is allowed and gives every item a Nothing result.
    ''' </summary>
    Private _ergebnisse As List(Of KalkulationsErgebnis)
    ''' <summary>
    ''' Reference results for comparison; Nothing clears every item's ComparisonResult instead of
    ''' comparing.
    ''' </summary>
    Private _expected As List(Of KalkulationsErgebnis)

    ''' <summary>
    ''' Set once in FormInit and checked before work that should not run inside the designer.
    ''' </summary>
    Private _IsInDesignMode As Boolean

#End Region 'Private Members

#Region "Public Properties"

    ''' <summary>
    ''' Calls Init on each item control with the name of the result it shows. Some names are used
    ''' twice, for example MaxAntriebsdrehzahl on both MaxDrehzahlErgebnisItem and
    ''' MaxAntriebsdrehzahlErgebnisItem, and MittlereDrehzahl and MaxAbtriebsdrehmoment likewise.
    ''' </summary>
    Private Sub ErgebnisItemNamenSetzen() Implements IErgebnisse.ErgebnisItemNamenSetzen

        GesamtzeitErgebnisItem.Init("Gesamtzeit")
        ZykluszeitErgebnisItem.Init("Zykluszeit")
        EinschaltdauerErgebnisItem.Init("Einschaltdauer")
        MaxDrehzahlErgebnisItem.Init("MaxAntriebsdrehzahl")
        MidDrehzahlErgebnisItem.Init("MittlereDrehzahl")
        MaxDrehmomentErgebnisItem.Init("MaxAbtriebsdrehmoment")
        MidApplikationsDrehmomentErgebnisItem.Init("MittleresDrehmoment")
        RitzelMaxVorschubskraftErgebnisItem.Init("RitzelMaxVorschubkraft")
        MaxAbtriebsdrehzahlErgebnisItem.Init("MaxAbtriebsdrehzahl")
        MidAbtriebsdrehzahlErgebnisItem.Init("MittlereAbtriebsdrehzahl")
        MaxAbtriebsdrehmomentErgebnisItem.Init("MaxAbtriebsdrehmoment")
        MidAbtriebsdrehmomentErgebnisItem.Init("MittleresAbtriebsdrehmoment7")
        MaxRadialkraftErgebnisItem.Init("MaxRadialkraft")
        MidRadialkfraftErgebnisItem.Init("MittlereRadialkraft")
        MaxAxialkraftErgebnisItem.Init("MaxAxialkraft")
        MidAxialkraftErgebnisItem.Init("MittlereAxialkraft")
        GetriebeLebensdauerErgebnisItem.Init("GetriebeLebensdauer")
        AuslastungsgradZyklusmomentErgebnisItem.Init("GetriebeSystemauslastung")
        LagerSicherheitErgebnisItem.Init("LagerAuslastung")
        DynamischeWellensicherheitErgebnisItem.Init("DynWellenauslastung")
        StatischeWellensicherheitErgebnisItem.Init("StatWellenauslastung")
        SicherheitPassfederErgebnisItem.Init("PassfederAuslastung")
        ThermischeAuslastungErgebnisItem.Init("ThermischeAuslastung")
        DynamikFaktorErgebnisItem.Init("DynamikFaktor")
        MaxAntriebsdrehzahlErgebnisItem.Init("MaxAntriebsdrehzahl")
        MidAntriebsdrehzahlErgebnisItem.Init("MittlereDrehzahl")
        MaxMotorAbtriebsdrehmomentErgebnisItem.Init("MaxAbtriebsdrehmoment")
        MidMotorAntriebsdrehmomentErgebnisItem.Init("MittleresDrehmoment2")
        LambdaErgebnisItem.Init("Lambda")

    End Sub

    <Browsable(False)>
    Public Property Ergebnisse As List(Of KalkulationsErgebnis) Implements IErgebnisse.Ergebnisse
        Get
            Return _ergebnisse
        End Get
        Set
            _ergebnisse = Value
            ' The pinion label and its feed-force item are shown only when at least one result has
            ' the Ritzel group; a Nothing or empty list hides both.
            RitzelLabel.Visible = _ergebnisse IsNot Nothing AndAlso _ergebnisse.Any(Function(f) f.Key.Gruppe = KalkulationsErgebnisItemGruppe.Ritzel)
            RitzelMaxVorschubskraftErgebnisItem.Visible = _ergebnisse IsNot Nothing AndAlso _ergebnisse.Any(Function(f) f.Key.Gruppe = KalkulationsErgebnisItemGruppe.Ritzel)
            ' Runs after the visibility update and pushes the matching result into every item
            ' control, then refreshes the comparisons.
            AfterErgebnisseSet(Me)
        End Set
    End Property

    Public Property Expected As List(Of KalkulationsErgebnis) Implements IErgebnisse.Expected
        Get
            Return _expected
        End Get
        Set
            _expected = Value
            ' Only the comparison results are recomputed; each item keeps its current Ergebnis.
            AfterExpectedSet(Me)
        End Set
    End Property

    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property IsLoading As Boolean Implements IErgebnisse.IsLoading
        Get
            Return _isLoading
        End Get
        Set
            ' Every assignment, even of the same value, is passed on to all item controls and
            ' repaints the control.
            _isLoading = Value
            AfterIsLoadingSet(Me)
        End Set
    End Property

    ''' <summary>
    ''' Exposes the base Controls collection through the interface so the shared helpers can search
    ''' the child controls.
    ''' </summary>
    Private ReadOnly Property Controls As Control.ControlCollection Implements IErgebnisse.Controls
        Get
            Return MyBase.Controls
        End Get
    End Property

    <[ReadOnly](True)>
    <DefaultValue(False)>
    Public Property IsInDesignMode() As Boolean Implements IErgebnisse.IsInDesignMode
        Get
            Return _IsInDesignMode
        End Get
        Set
            _IsInDesignMode = Value
        End Set
    End Property

    <DefaultValue(True)>
    Public Property DrawBorder As Boolean
        Get
            ' Reads as True only for Visible, so a border set to any other visibility elsewhere
            ' reads as False.
            Return Me.ScrollablePanel.PanelElement.Border.Visibility = Telerik.WinControls.ElementVisibility.Visible
        End Get
        Set(value As Boolean)
            Me.ScrollablePanel.PanelElement.Border.Visibility = If(value, Telerik.WinControls.ElementVisibility.Visible, Telerik.WinControls.ElementVisibility.Hidden)
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ShowScrollBar As Boolean
        Get
            Return CType(Me.ScrollablePanel.VerticalScrollbar, RadScrollBar).ScrollBarElement.Visibility = Telerik.WinControls.ElementVisibility.Visible
        End Get
        Set(value As Boolean)
            CType(Me.ScrollablePanel.VerticalScrollbar, RadScrollBar).ScrollBarElement.Visibility = If(value, Telerik.WinControls.ElementVisibility.Visible, Telerik.WinControls.ElementVisibility.Hidden)
        End Set
    End Property

    <DefaultValue(0)>
    Public Property ScrollValue As Integer
        Get
            ' Assigning a value raises the scrollbar's ValueChanged event and therefore
            ' ScrollValueChanged.
            Return CType(Me.ScrollablePanel.VerticalScrollbar, RadScrollBar).Value
        End Get
        Set(value As Integer)
            CType(Me.ScrollablePanel.VerticalScrollbar, RadScrollBar).Value = value
        End Set
    End Property

#End Region 'Public Properties

#Region "Event Handlers"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Outside design mode this shows the wait cursor and applies the current language texts.
        FormLoad(Me)

    End Sub

    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed

        ' The language event is application-wide, so it would keep this control referenced after
        ' disposal if the handler were not removed.
        RemoveHandler CType(Me.ScrollablePanel.VerticalScrollbar, RadScrollBar).ValueChanged, AddressOf ScrollablePanel_VerticalScrollbar_ValueChanged

        FormDisposed(Me, AddressOf SetTranslations)

    End Sub

    Private Sub ScrollablePanel_VerticalScrollbar_ValueChanged(sender As Object, e As EventArgs)

        RaiseEvent ScrollValueChanged(Me, New ScrollEventArgs(ScrollEventType.ThumbPosition, CType(Me.ScrollablePanel.VerticalScrollbar, RadScrollBar).Value, ScrollOrientation.VerticalScroll))

    End Sub

    ''' <summary>
    ''' Has the signature of the language event and passes the call on to the shared overload, which
    ''' calls the parameterless SetTranslations.
    ''' </summary>
    Private Sub SetTranslations(sender As Object, e As SpracheGeändertEventArgs)

        SetTranslations(Me, sender, e)

    End Sub

#End Region 'Event Handlers

#Region "Methods"

    Public Sub Reset() Implements IErgebnisse.Reset

        Reset(Me)

    End Sub

    Public Shadows ReadOnly Property DesignMode As Boolean Implements IErgebnisse.DesignMode
        Get
            Return MyBase.DesignMode
        End Get
    End Property

    Private Sub SetTranslations() Implements IErgebnisse.SetTranslations

        ' Looks up each group label's text by resource key in the current language.
        Me.ApplikationLabel.Text = Main.gApp.Language.Text("Regelstrecke_Applikation")
        Me.GetriebeLabel.Text = Main.gApp.Language.Text("Regelstrecke_Getriebe")
        Me.RitzelLabel.Text = Main.gApp.Language.Text("Regelstrecke_Ritzel")
        Me.MotorLabel.Text = Main.gApp.Language.Text("Regelstrecke_Motor")

    End Sub

    Public Shared Sub SetTranslations(sender As IErgebnisse, eventSender As Object, e As SpracheGeändertEventArgs)

        sender.SetTranslations()

    End Sub

    Public Shared Sub FormDisposed(sender As IErgebnisse, translationsEventHandler As EventHandler(Of SpracheGeändertEventArgs))

        RemoveHandler Application.SpracheGeändert, translationsEventHandler

    End Sub

    Public Shared Sub FormLoad(sender As IErgebnisse)

        Cursor.Current = Cursors.WaitCursor

        If Not sender.IsInDesignMode Then
            sender.SetTranslations()
        End If

    End Sub

    ''' <summary>
    ''' The previous IsLoading value is restored in Finally. When it was already True, as in a
    ''' nested batch, it stays True. When it was False, items first receive True and then False, and
    ''' the control is repainted each time.
    ''' </summary>
    Public Shared Sub AfterErgebnisseSet(sender As IErgebnisse)

        With sender

            Dim isLoading As Boolean = .IsLoading
            Try
                .IsLoading = True

                For Each ergebnisItemControl In GetErgebnisItemControls(sender)

                    Dim ergebnisKey As KalkulationsErgebnisKey = ergebnisItemControl.GetKalkulationsErgebnisKey()
                    ' SingleOrDefault returns Nothing when no result has the key or when
                    ' Ergebnisse is Nothing (through ?.). It throws if two results share the same
                    ' key.
                    Dim gefundenesErgebnis As KalkulationsErgebnis = .Ergebnisse?.SingleOrDefault(Function(ergebnis) ergebnis.Key.Equals(ergebnisKey))
                    ergebnisItemControl.Ergebnis = gefundenesErgebnis

                    UpdateComparisonResult(sender, ergebnisItemControl)
                Next
            Finally
                .IsLoading = isLoading
            End Try

        End With

    End Sub

    Public Shared Sub AfterExpectedSet(sender As IErgebnisse)

        ' Unlike AfterErgebnisseSet, this does nothing in the designer.
        If sender.IsInDesignMode Then Exit Sub

        With sender
            Dim isLoading As Boolean = .IsLoading
            Try
                .IsLoading = True

                For Each ergebnisItemControl In GetErgebnisItemControls(sender)
                    UpdateComparisonResult(sender, ergebnisItemControl)
                Next
            Finally
                .IsLoading = isLoading
            End Try
        End With

    End Sub

    Public Shared Sub AfterIsLoadingSet(sender As IErgebnisse)

        ' Passes the flag to every item, then calls Update so the change is painted at once
        ' instead of waiting for the message loop.
        If sender.IsInDesignMode Then Exit Sub

        For Each ergebnisItemControl In GetErgebnisItemControls(sender)
            ergebnisItemControl.IsLoading = sender.IsLoading
        Next

        CType(sender, Control).Update()

    End Sub

    Private Shared Sub UpdateComparisonResult(sender As IErgebnisse, ergebnisItemControl As ErgebnisItem)

        Dim ergebnisKey As KalkulationsErgebnisKey = ergebnisItemControl.GetKalkulationsErgebnisKey()

        If sender.Expected Is Nothing Then
            ' With no expected list there is nothing to compare, so any earlier comparison shown
            ' on the item is cleared.
            ergebnisItemControl.ComparisonResult = Nothing

            Exit Sub
        End If

        Dim expectedErgebnis As KalkulationsErgebnis = sender.Expected.SingleOrDefault(Function(expectedItem) expectedItem.Key.Equals(ergebnisKey))

        ' When Expected has no entry for this key, expectedErgebnis is Nothing and Compare
        ' receives Nothing as the expected value.
        ergebnisItemControl.ComparisonResult = ErgebnisseComparer.Compare(Nothing, Nothing, expectedErgebnis, ergebnisItemControl.Ergebnis)

    End Sub

    ''' <summary>
    ''' Only the item controls are reset. The Ergebnisse and Expected fields are kept, so a later
    ''' Expected assignment compares against whatever the items hold after their reset.
    ''' </summary>
    Public Shared Sub Reset(sender As IErgebnisse)

        With sender

            Dim isLoading As Boolean = .IsLoading
            Try
                .IsLoading = True

                For Each ergebnisItemControl In GetErgebnisItemControls(sender)
                    ergebnisItemControl.Reset()
                Next
            Finally
                .IsLoading = isLoading
            End Try

        End With

    End Sub

    Private Shared Function GetErgebnisItemControls(sender As IErgebnisse) As IEnumerable(Of ErgebnisItem)

        ' Searches inside each direct child, such as the scrollable panel, rather than in Me
        ' itself. The query is lazy, so every foreach runs the search again.
        Return sender.Controls.OfType(Of Control).SelectMany(Function(control) control.FindAllControls(Of ErgebnisItem)(False))

    End Function

    ''' <summary>
    ''' The order matters: the language handler is attached, then design mode is decided, then the
    ''' items are named. DesignMode can still be False inside a constructor, so LicenseManager is
    ''' checked as well.
    ''' </summary>
    Public Shared Sub FormInit(sender As IErgebnisse, translationsEventHandler As EventHandler(Of SpracheGeändertEventArgs))

        AddHandler Application.SpracheGeändert, translationsEventHandler
        sender.IsInDesignMode = sender.DesignMode OrElse LicenseManager.UsageMode = LicenseUsageMode.Designtime

        sender.ErgebnisItemNamenSetzen()

    End Sub

#End Region 'Methods

End Class
End Namespace
