' A WinForms user control that shows expert-level calculation results through the IErgebnisse
' contract. Most of the interface work goes to helpers on UI.Controls.Ergebnisse, which receive
' this control as their argument. The control itself adds three things: it shows or hides the
' pinion rows, it manages the item info buttons, and it opens a bearing/shaft detail window. The
' constructor collects the result items whose info button is enabled and subscribes to their
' clicks, and Disposed unsubscribes the same set. A click filters the current Ergebnisse by the
' item's group and a per-item list of key names, then shows the subset in a LagerDaten window
' placed beside the mouse, so Ergebnisse must be assigned before any info button is used.
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports NORROVIO.Lib.EventArgs

Namespace UI.Controls
Public Class ExpertenErgebnisse : Inherits NorrovioControl : Implements IErgebnisse

    #Region "Interface IErgebnisse"

    ''' <summary>
    ''' Backing field for IsLoading; the UI reaction lives in AfterIsLoadingSet, not here.
    ''' </summary>
    Private _isLoading As Boolean

    Private _ergebnisse As List(Of KalkulationsErgebnis)
    Private _expected As List(Of KalkulationsErgebnis)

    ''' <summary>
    ''' The setter refreshes the pinion visibility, the shared helper state and the info buttons on
    ''' every assignment, even when the same list is assigned again.
    ''' </summary>
    Public Property Ergebnisse As List(Of KalkulationsErgebnis) Implements IErgebnisse.Ergebnisse
        Get
            Return _ergebnisse
        End Get
        Set (Value As List(Of KalkulationsErgebnis))
            _ergebnisse = Value

            ' The value must not be Nothing, because Any on a null source throws. The pinion label
            ' and both pinion items are shown only if at least one result is in the Ritzel group;
            ' a list without such entries hides all three.
            Dim isRitzelLabelVisible As Boolean = _ergebnisse.Any(Function(f) f.Key.Gruppe = KalkulationsErgebnisItemGruppe.Ritzel)
            RitzelLabel.Visible = isRitzelLabelVisible
            RitzelSicherheitRitzelErgebnisItem.Visible = isRitzelLabelVisible
            RitzelSicherheitSchnittstelleErgebnisItem.Visible = isRitzelLabelVisible

            UI.Controls.Ergebnisse.AfterErgebnisseSet(Me)

            ' Runs after the helper so each enabled item re-evaluates its info button against the
            ' newly assigned results.
            UpdateInfoButtonsVisibility()
        End Set
    End Property

    Public Property Expected As List(Of KalkulationsErgebnis) Implements IErgebnisse.Expected
        Get
            Return _expected
        End Get
        Set (Value As List(Of KalkulationsErgebnis))
            ' Only stored and forwarded; unlike Ergebnisse, no info-button refresh follows.
            _expected = Value
            UI.Controls.Ergebnisse.AfterExpectedSet(Me)
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the designer's property grid and shown read-only there, so the flag is driven
    ''' only from code.
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    <DefaultValue(False)>
    Public Property IsLoading As Boolean Implements IErgebnisse.IsLoading
        Get
            Return _isLoading
        End Get
        Set (Value As Boolean)
            _isLoading = Value

            UI.Controls.Ergebnisse.AfterIsLoadingSet(Me)
        End Set
    End Property

    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property IsInDesignMode As Boolean Implements IErgebnisse.IsInDesignMode

    ''' <summary>
    ''' Re-exposes the protected Component.DesignMode as a public member so the interface, and
    ''' through it the helpers, can read it.
    ''' </summary>
    Public Shadows ReadOnly Property DesignMode As Boolean Implements IErgebnisse.DesignMode
        Get
            Return MyBase.DesignMode
        End Get
    End Property

    ''' <summary>
    ''' Private, so callers holding the concrete type still see the base Controls; only access
    ''' through IErgebnisse goes through this member, which returns the same collection.
    ''' </summary>
    Private Shadows ReadOnly Property Controls As Control.ControlCollection Implements IErgebnisse.Controls
        Get
            Return MyBase.Controls
        End Get
    End Property

    Public Sub Reset() Implements IErgebnisse.Reset
        ' After the helper clears the state, info-button visibility is recomputed so the buttons
        ' match the reset items.
        UI.Controls.Ergebnisse.Reset(Me)
        UpdateInfoButtonsVisibility()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        UI.Controls.Ergebnisse.FormLoad(Me)
    End Sub

    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Passes the same SetTranslations method that FormInit received in the constructor, then
        ' unsubscribes exactly the items subscribed there.
        UI.Controls.Ergebnisse.FormDisposed(Me, AddressOf SetTranslations)
        For Each ergebnisItemInfoButton As ExpertenErgebnisItem In _enabledInfoButtonErgebnisItems
            RemoveHandler ergebnisItemInfoButton.InfoButtonClicked, AddressOf ErgebnisItemInfoButton_Click
        Next
    End Sub

    ''' <summary>
    ''' Receives language-change notifications and forwards them, with sender and arguments, to the
    ''' shared translation helper.
    ''' </summary>
    Private Sub SetTranslations(sender As Object, e As SpracheGeändertEventArgs)
        UI.Controls.Ergebnisse.SetTranslations(Me, sender, e)
    End Sub

    ''' <summary>
    ''' Snapshot taken once in the constructor. Items whose InfoButtonEnabled becomes true later are
    ''' neither subscribed nor refreshed by UpdateInfoButtonsVisibility.
    ''' </summary>
    Private ReadOnly _enabledInfoButtonErgebnisItems As IReadOnlyList(Of ExpertenErgebnisItem)

    #End Region

    #Region "Constructors"

    ''' <summary>
    ''' InitializeComponent must run first, because the item search below only finds controls the
    ''' designer code has already created.
    ''' </summary>
    Sub New()
        InitializeComponent()
        UI.Controls.Ergebnisse.FormInit(Me, AddressOf SetTranslations)

        ' ToArray fixes the list, so the subscribe loop here and the unsubscribe loop in
        ' Me_Disposed walk the same items in the same order.
        _enabledInfoButtonErgebnisItems = Me.FindAllControls (Of ExpertenErgebnisItem)(False).Where(Function(i) i.InfoButtonEnabled).ToArray
        For Each ergebnisItemInfoButton As ExpertenErgebnisItem In _enabledInfoButtonErgebnisItems
            AddHandler ergebnisItemInfoButton.InfoButtonClicked, AddressOf ErgebnisItemInfoButton_Click
        Next
        ' Sets the initial button state before any results have been assigned.
        UpdateInfoButtonsVisibility()
    End Sub

    #End Region

    #Region "Event-Handler"

    Private Sub ErgebnisItemInfoButton_Click(sender As Object, e As EventArgs)

        ' Shows the wait cursor while the detail window is built.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Only items from _enabledInfoButtonErgebnisItems are subscribed to this handler, so the
        ' sender is always one of them.
        Dim ergebnisItem As ExpertenErgebnisItem = DirectCast (sender, ExpertenErgebnisItem)
        ' The result is a deferred Where query over the list Ergebnisse holds at this moment;
        ' LagerDaten enumerates it.
        Dim lagerErgebnisse As IEnumerable (Of KalkulationsErgebnis) = GetLagerDatenErgebnisse (ergebnisItem)

        Dim lagerDatenForm As LagerDaten = New LagerDaten (lagerErgebnisse)
        ' Throws UnknownControlStateException for an item missing from GetLagerDatenCaption, so
        ' every info-enabled item needs a case there and in GetKalkulationsErgebnisItemNames.
        lagerDatenForm.Text = GetLagerDatenCaption (ergebnisItem)

        'Sonst Titelleiste nicht sichtbar!
        lagerDatenForm.MinimumSize = New Size (lagerDatenForm.Size.Width, lagerDatenForm.Size.Height - 6)

        ' Both sizes are scaled with this control as the reference through the Scale extension, so
        ' the positioning below works in the same scaled units.
        Dim titleBarSize As Size = lagerDatenForm.FormElement.TitleBar.Size.Scale (Me)
        Dim formSize As Size = lagerDatenForm.Size.Scale (Me)

        ' The window starts one title-bar height below the cursor.
        Dim y As Integer = MousePosition.Y + titleBarSize.Height
        ' Only the bottom edge is clamped to the primary screen's working area. Example: height
        ' 1040, mouse Y 800, title bar 30, form 400 gives y = 830; 830 + 400 = 1230 exceeds 1040,
        ' so y becomes 1040 − 400 = 640.
        If Screen.PrimaryScreen.WorkingArea.Height < y + formSize.Height Then
            y = Screen.PrimaryScreen.WorkingArea.Height - formSize.Height
        End If

        ' The right edge of the window sits at the cursor: mouse X 900 and width 500 put the left
        ' edge at 400. X is not clamped.
        lagerDatenForm.Location = New Drawing.Point (MousePosition.X - formSize.Width, y)
        ' Non-modal and owned by this control, so the handler returns immediately and several
        ' detail windows can be open at once.
        lagerDatenForm.Show (Me)

    End Sub

    #End Region

    ''' <summary>
    ''' Binds each result item to the result key it displays. Some keys differ from the control
    ''' names, e.g. MittleresAbtriebsdrehmoment3 uses "MittleresDrehmoment3". The pinion items are
    ''' initialised even when they are hidden.
    ''' </summary>
    Private Sub IErgebnisse_ErgebnisItemNamenSetzen() Implements IErgebnisse.ErgebnisItemNamenSetzen

        VerzahnungPlanetenstufe1_LebensdauerExpertenErgebnisItem.Init ("VerzahnungPlanetenstufe1_Lebensdauer")
        VerzahnungPlanetenstufe2_LebensdauerExpertenErgebnisItem.Init ("VerzahnungPlanetenstufe2_Lebensdauer")
        VerzahnungPlanetenstufe3_LebensdauerExpertenErgebnisItem.Init ("VerzahnungPlanetenstufe3_Lebensdauer")
        VerzahnungWinkelstufe_LebensdauerExpertenErgebnisItem.Init ("VerzahnungWinkelstufe_Lebensdauer")
        L10AbtriebswelleAErgebnisItem.Init ("LagerA_Lebensdauer")
        L10AbtriebswelleBErgebnisItem.Init ("LagerB_Lebensdauer")
        L10Planetenradstufe1ErgebnisItem.Init ("Stufe1_Lebensdauer")
        L10Planetenradstufe2ErgebnisItem.Init ("Stufe2_Lebensdauer")
        L10Planetenradstufe3ErgebnisItem.Init ("Stufe3_Lebensdauer")
        L10WinkelantriebAErgebnisItem.Init ("AntriebLagerA_Lebensdauer")
        L10WinkelantriebBErgebnisItem.Init ("AntriebLagerB_Lebensdauer")
        L10WinkelabtriebAErgebnisItem.Init ("AbtriebLagerA_Lebensdauer")
        L10WinkelabtriebBErgebnisItem.Init ("AbtriebLagerB_Lebensdauer")
        L10PlanetenträgerErgebnisItem.Init ("Planetenträger_Lebensdauer")
        L10AntriebsritzelErgebnisItem.Init ("Antriebsritzel_Lebensdauer")

        MittleresDrehmoment1ErgebnisItem.Init ("MittleresDrehmoment1")
        MittleresDrehmoment2ErgebnisItem.Init ("MittleresDrehmoment2")
        MittleresAbtriebsdrehmoment3ErgebnisItem.Init ("MittleresDrehmoment3")
        MittleresAbtriebsdrehmoment33ErgebnisItem.Init ("MittleresDrehmoment33")
        MittleresAbtriebsdrehmoment7ErgebnisItem.Init ("MittleresDrehmoment7")
        LastwechselProZyklusExpertenErgebnisItem.Init ("LastwechselProZyklus")
        EigenfrequenzExpertenErgebnisItem.Init ("Eigenfrequenz")
        DynamischeWellensicherheitSd1ErgebnisItem.Init ("DynWellenauslastung1")
        DynamischeWellensicherheitSd2ErgebnisItem.Init ("DynWellenauslastung2")
        DynamischeWellensicherheitSd3ErgebnisItem.Init ("DynWellenauslastung3")
        StatischeWellensicherheitSf1ErgebnisItem.Init ("StatWellenauslastung1")
        StatischeWellensicherheitSf2ErgebnisItem.Init ("StatWellenauslastung2")
        StatischeWellensicherheitSf3ErgebnisItem.Init ("StatWellenauslastung3")
        AuslastungSpannsystemExpertenErgebnisItem.Init ("AuslastungSpannsystem")
        AuslastungInnereKomponentenExpertenErgebnisItem.Init ("AuslastungInnereKomponenten")
        ErwarteteGetriebetemperaturErgebnisItem.Init ("ErwarteteGetriebetemperatur")
        Schmierstoffgebrauchsdauer1ErgebnisItem.Init ("Schmierstoffgebrauchsdauer1")
        Schmierstoffgebrauchsdauer2ErgebnisItem.Init ("Schmierstoffgebrauchsdauer2")
        ZyklischeThermischeAuslastungErgebnisItem.Init ("ZyklischeThermischeAuslastung")
        RitzelSicherheitRitzelErgebnisItem.Init ("SicherheitRitzel")
        RitzelSicherheitSchnittstelleErgebnisItem.Init ("SicherheitSchnittstelle")
    End Sub

    ''' <summary>
    ''' Sets the section headings from the language table; the per-item texts are not set here.
    ''' </summary>
    Private Sub IErgebnisse_SetTranslations() Implements IErgebnisse.SetTranslations
        AbtriebswellenlagerungLabel.Text = gApp.Language.Text ("norrovio_lblAWLDaten")
        VerzahnungRadLabel.Text = gApp.Language.Text("NORROVIO_Verzahnung")
        PlanetenradlagerungLabel.Text = gApp.Language.Text ("norrovio_lblPLDaten")
        WinkelstufenlagerungLabel.Text = gApp.Language.Text ("norrovio_lblWSLDaten")
        PlanetenträgerlagerungLabel.Text = gApp.Language.Text ("norrovio_lblPlTrDaten")
        AntriebsritzellagerungLabel.Text = gApp.Language.Text ("norrovio_lblAnRizDaten")
        ZusatzinformationenLabel.Text = gApp.Language.Text ("Regelstrecke_Experte_Zusatzinformationen")
        DynamischeWellensicherheitLabel.Text = gApp.Language.Text ("Regelstrecke_Experte_DynamischeWellensicherheit")
        StatischeWellensicherheitLabel.Text = gApp.Language.Text ("Regelstrecke_Experte_StatischeWellensicherheit")
        ThermikLabel.Text = gApp.Language.Text ("Regelstrecke_Experte_Thermik")
        UebertragungsElementeRadLabel.Text = gApp.Language.Text("Regelstrecke_Experte_Uebertragungselemente")
        MotorLabel.Text = gApp.Language.Text ("Regelstrecke_Motor")
        RitzelLabel.Text = gApp.Language.Text("Regelstrecke_Ritzel")

    End Sub

    #Region "Alle weiteren Methoden und Test"

    ''' <summary>
    ''' Lets each enabled item decide for itself whether its info button is shown.
    ''' </summary>
    Private Sub UpdateInfoButtonsVisibility()
        For Each ergebnisItemInfoButton As ExpertenErgebnisItem In _enabledInfoButtonErgebnisItems
            ergebnisItemInfoButton.UpdateInfoButtonVisibility()
        Next
    End Sub

    ''' <summary>
    ''' Select Case True tests the branches in order and compares by reference, so only these exact
    ''' control instances match. The bearing items get a localized caption, and the shaft-safety
    ''' items get the section heading plus a suffix, e.g. the dynamic heading followed by " Sd2".
    ''' </summary>
    Private Function GetLagerDatenCaption (ergebnisItem As ExpertenErgebnisItem) As String
        Select Case True
            Case ergebnisItem Is L10AbtriebswelleAErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezAbtriebslagerA")
            Case ergebnisItem Is L10AbtriebswelleBErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezAbtriebslagerB")
            Case ergebnisItem Is L10Planetenradstufe1ErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezPlanetenradlager1")
            Case ergebnisItem Is L10Planetenradstufe2ErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezPlanetenradlager2")
            Case ergebnisItem Is L10Planetenradstufe3ErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezPlanetenradlager3")
            Case ergebnisItem Is L10WinkelantriebAErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezWinkellagerAntriebA")
            Case ergebnisItem Is L10WinkelantriebBErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezWinkellagerAntriebB")
            Case ergebnisItem Is L10WinkelabtriebAErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezWinkellagerAbtriebA")
            Case ergebnisItem Is L10WinkelabtriebBErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezWinkellagerAbtriebB")
            Case ergebnisItem Is L10PlanetenträgerErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezPlanetenträgerlager")
            Case ergebnisItem Is L10AntriebsritzelErgebnisItem
                Return gApp.Language.Text ("Lagerdaten_BezAntriebsritzellager")

            Case ergebnisItem Is DynamischeWellensicherheitSd1ErgebnisItem
                Return $"{gApp.Language.Text("Regelstrecke_Experte_DynamischeWellensicherheit")} Sd1"

            Case ergebnisItem Is DynamischeWellensicherheitSd2ErgebnisItem
                Return $"{gApp.Language.Text("Regelstrecke_Experte_DynamischeWellensicherheit")} Sd2"

            Case ergebnisItem Is DynamischeWellensicherheitSd3ErgebnisItem
                Return $"{gApp.Language.Text("Regelstrecke_Experte_DynamischeWellensicherheit")} Sd3"

            Case ergebnisItem Is StatischeWellensicherheitSf1ErgebnisItem
                Return $"{gApp.Language.Text("Regelstrecke_Experte_StatischeWellensicherheit")} Sf1"

            Case ergebnisItem Is StatischeWellensicherheitSf2ErgebnisItem
                Return $"{gApp.Language.Text("Regelstrecke_Experte_StatischeWellensicherheit")} Sf2"

            Case ergebnisItem Is StatischeWellensicherheitSf3ErgebnisItem
                Return $"{gApp.Language.Text("Regelstrecke_Experte_StatischeWellensicherheit")} Sf3"

            Case Else
                ' Reached for any info-enabled item that has no case above; the message names the
                ' control.
                Throw New Nova.UI.UnknownControlStateException ($"Unknown Control [{ergebnisItem.Name}].")
        End Select
    End Function

    ''' <summary>
    ''' A result is kept only if its group equals the item's ErgebnisItemGruppe and its name is in
    ''' the item's list. Names compare ordinal and ignore case: "lagera_s0" in the same group
    ''' matches "LagerA_S0", while the same name in another group does not.
    ''' </summary>
    Private Function GetLagerDatenErgebnisse (ergebnisItem As ExpertenErgebnisItem) As IEnumerable (Of KalkulationsErgebnis)
        Dim kalkulationsErgebnisItemNames As HashSet (Of String) = GetKalkulationsErgebnisItemNames (ergebnisItem).ToHashSet (StringComparer.OrdinalIgnoreCase)
        Return Ergebnisse.Where (Function(e) e.Key.Gruppe = ergebnisItem.ErgebnisItemGruppe AndAlso kalkulationsErgebnisItemNames.Contains (e.Key.Name))
    End Function

    ''' <summary>
    ''' Returns the detail key names per item: 5 for output-shaft and planet-stage bearings, 4 for
    ''' angle-stage, carrier and pinion bearings, and 7 for each shaft-safety item. Names absent
    ''' from Ergebnisse are simply not shown.
    ''' </summary>
    Private Function GetKalkulationsErgebnisItemNames (ergebnisItem As ExpertenErgebnisItem) As IList (Of String)
        Select Case True
            Case ergebnisItem Is L10AbtriebswelleAErgebnisItem
                Return {"LagerA_MittlereDrehzahl", "LagerA_MittlereRadialkraft", "LagerA_MittlereAxialkraft", "LagerA_S0", "LagerA_S0A"}
            Case ergebnisItem Is L10AbtriebswelleBErgebnisItem
                Return {"LagerB_MittlereDrehzahl", "LagerB_MittlereRadialkraft", "LagerB_MittlereAxialkraft", "LagerB_S0", "LagerB_S0A"}
            Case ergebnisItem Is L10Planetenradstufe1ErgebnisItem
                Return {"Stufe1_MittlereDrehzahl", "Stufe1_MittlereRadialkraft", "Stufe1_MittleresDrehmoment", "Stufe1_S0", "Stufe1_S0P"}
            Case ergebnisItem Is L10Planetenradstufe2ErgebnisItem
                Return {"Stufe2_MittlereDrehzahl", "Stufe2_MittlereRadialkraft", "Stufe2_MittleresDrehmoment", "Stufe2_S0", "Stufe2_S0P"}
            Case ergebnisItem Is L10Planetenradstufe3ErgebnisItem
                Return {"Stufe3_MittlereDrehzahl", "Stufe3_MittlereRadialkraft", "Stufe3_MittleresDrehmoment", "Stufe3_S0", "Stufe3_S0P"}
            Case ergebnisItem Is L10WinkelantriebAErgebnisItem
                Return {"AntriebLagerA_MittlereDrehzahl", "AntriebLagerA_MittlereRadialkraft", "AntriebLagerA_MittlereAxialkraft", "AntriebLagerA_S0"}
            Case ergebnisItem Is L10WinkelantriebBErgebnisItem
                Return {"AntriebLagerB_MittlereDrehzahl", "AntriebLagerB_MittlereRadialkraft", "AntriebLagerB_MittlereAxialkraft", "AntriebLagerB_S0"}
            Case ergebnisItem Is L10WinkelabtriebAErgebnisItem
                Return {"AbtriebLagerA_MittlereDrehzahl", "AbtriebLagerA_MittlereRadialkraft", "AbtriebLagerA_MittlereAxialkraft", "AbtriebLagerA_S0"}
            Case ergebnisItem Is L10WinkelabtriebBErgebnisItem
                Return {"AbtriebLagerB_MittlereDrehzahl", "AbtriebLagerB_MittlereRadialkraft", "AbtriebLagerB_MittlereAxialkraft", "AbtriebLagerB_S0"}
            Case ergebnisItem Is L10PlanetenträgerErgebnisItem
                Return {"Planetenträger_MittlereDrehzahl", "Planetenträger_MittlereAxialkraft", "Planetenträger_S0", "Planetenträger_S0A"}
            Case ergebnisItem Is L10AntriebsritzelErgebnisItem
                Return {"Antriebsritzel_MittlereDrehzahl", "Antriebsritzel_MittlereAxialkraft", "Antriebsritzel_S0", "Antriebsritzel_S0A"}

            Case ergebnisItem Is DynamischeWellensicherheitSd1ErgebnisItem
                Return {"DynWellensicherheit1Seg", "DynWellensicherheit1Fzd", "DynWellensicherheit1Mb", "DynWellensicherheit1T", "DynWellensicherheit1Fq", "DynWellenauslastung1DIN", "DynWellenauslastungFKM"}
            Case ergebnisItem Is DynamischeWellensicherheitSd2ErgebnisItem
                Return {"DynWellensicherheit2Seg", "DynWellensicherheit2Fzd", "DynWellensicherheit2Mb", "DynWellensicherheit2T", "DynWellensicherheit2Fq", "DynWellenauslastung2DIN", "DynWellenauslastung2FKM"}
            Case ergebnisItem Is DynamischeWellensicherheitSd3ErgebnisItem
                Return {"DynWellensicherheit3Seg", "DynWellensicherheit3Fzd", "DynWellensicherheit3Mb", "DynWellensicherheit3T", "DynWellensicherheit3Fq", "DynWellenauslastung3DIN", "DynWellenauslastung3FKM"}

            Case ergebnisItem Is StatischeWellensicherheitSf1ErgebnisItem
                Return {"StatWellensicherheit1Seg", "StatWellensicherheit1Fzd", "StatWellensicherheit1Mb", "StatWellensicherheit1T", "StatWellensicherheit1Fq", "StatWellenauslastung1DIN", "StatWellenauslastung1FKM"}
            Case ergebnisItem Is StatischeWellensicherheitSf2ErgebnisItem
                Return {"StatWellensicherheit2Seg", "StatWellensicherheit2Fzd", "StatWellensicherheit2Mb", "StatWellensicherheit2T", "StatWellensicherheit2Fq", "StatWellenauslastung2DIN", "StatWellenauslastung2FKM"}
            Case ergebnisItem Is StatischeWellensicherheitSf3ErgebnisItem
                Return {"StatWellensicherheit3Seg", "StatWellensicherheit3Fzd", "StatWellensicherheit3Mb", "StatWellensicherheit3T", "StatWellensicherheit3Fq", "StatWellenauslastung3DIN", "StatWellenauslastung3FKM"}

            ' Mirrors GetLagerDatenCaption. Both functions must list the same items, or a click
            ' fails here after the caption has been built.
            Case Else
                Throw New Nova.UI.UnknownControlStateException ($"Unknown Control [{ergebnisItem.Name}].")
        End Select
    End Function

    #End Region

End Class
End Namespace
