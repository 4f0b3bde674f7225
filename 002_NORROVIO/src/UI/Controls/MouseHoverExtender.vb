' Highlights reacting controls by setting their BackColor while the mouse hovers over a triggering
' control, and resets the colour when the mouse leaves. Each trigger maps to one Extendee in
' _extendees, which holds its reacting controls and colour. Configuring or decoupling never edits
' an Extendee in place: it unsubscribes the entry, removes it and, if controls remain, stores a
' fresh one with new subscriptions. Hover and leave events look up the sender and call Highlight.
' When a trigger's handle is destroyed, its entry and handlers are dropped.
Imports System.ComponentModel

Namespace UI.Controls

Public Class MouseHoverExtender
    Inherits Component

#Region "Private Nested Types"

    ''' <summary>
    ''' Holds one trigger, its reacting controls and the common highlight colour, plus an optional
    ''' map of per-control colours.
    ''' </summary>
    Private Class Extendee

        Private ReadOnly _reagierendeControls As Control()
        Private _benutzeSpezielleHintergrundfarben As Boolean = False
        Private _highlighHintergrundFarbenZuordnung As Dictionary(Of Control, Color) = Nothing

        Public Property Control As Control

        Public ReadOnly Property ReagierendeControls As Control()
            Get
                Return _reagierendeControls
            End Get
        End Property

        Public Property HighlighHintergrundFarbe As Color

        Public Sub New(control As Control, reagierendeControls As Control(), farbe As Color)
            If control Is Nothing Then Throw New ArgumentNullException(NameOf(control))

            Me.Control = control
            _reagierendeControls = reagierendeControls
            Me.HighlighHintergrundFarbe = farbe
        End Sub

        Public Sub Highlight(istHervorgehoben As Boolean)
            If istHervorgehoben Then
                ' Special colours apply only when the flag is set and a map exists. Controls
                ' missing from the map fall back to the common colour, so a map may cover only
                ' some controls.
                If Me._benutzeSpezielleHintergrundfarben AndAlso Me._highlighHintergrundFarbenZuordnung IsNot Nothing Then
                    For Each reagiert In _reagierendeControls
                        Dim farbe As Color

                        If Me._highlighHintergrundFarbenZuordnung.TryGetValue(reagiert, farbe) Then
                            reagiert.BackColor = farbe
                        Else
                            reagiert.BackColor = Me.HighlighHintergrundFarbe
                        End If
                    Next
                Else
                    For Each reagiert In _reagierendeControls
                        reagiert.BackColor = Me.HighlighHintergrundFarbe
                    Next
                End If
            Else
                For Each reagiert In _reagierendeControls
                    ' New Color() is Color.Empty, which WinForms treats as unset, so each control
                    ' returns to its inherited or default background.
                    reagiert.BackColor = New Color()
                Next
            End If
        End Sub

        Public Sub BenutzeSpezielleFarben(Optional farbenZuordnung As Dictionary(Of Control, Color) = Nothing)
            Me._benutzeSpezielleHintergrundfarben = True

            ' Passing Nothing only switches the mode and keeps any earlier map; without any map,
            ' Highlight still uses the common colour.
            If farbenZuordnung IsNot Nothing Then
                Me._highlighHintergrundFarbenZuordnung = farbenZuordnung
            End If
        End Sub

        Public Sub BenutzeGemeinsameHintergrundfarbe(Optional farbe As Color = Nothing)
            Me._benutzeSpezielleHintergrundfarben = False

            ' The default argument is Color.Empty, so a call without a colour only switches back
            ' to the common mode and keeps the current colour.
            If farbe <> New Color() Then
                Me.HighlighHintergrundFarbe = farbe
            End If
        End Sub

    End Class

#End Region

#Region "Private fields"

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Keyed by the triggering control, which the event handlers receive as sender and use to find
    ''' their entry.
    ''' </summary>
    Private ReadOnly _extendees As Dictionary(Of Object, Extendee)

#End Region

#Region "Component Designer"

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Bestimmt, ob der Extender beim MouseHover die hinterlegte Aktion (z.B. Anpassen der Hintergrundfarbe) ausführt.
    ''' </summary>
    <Description("Bestimmt, ob der Extender beim MouseHover die hinterlegte Aktion (z.B. Anpassen der Hintergrundfarbe) ausführt.")>
    <DefaultValue(True)>
    Public Property Enabled As Boolean = True

#End Region

#Region "Public Methods"

    Public Sub New(container As IContainer)
        ' MyClass.New runs the parameterless constructor first; adding to the container lets the
        ' container dispose this component along with its owner.
        MyClass.New()

        If container IsNot Nothing Then
            container.Add(Me)
        End If

        _extendees = New Dictionary(Of Object, Extendee)
    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        _extendees = New Dictionary(Of Object, Extendee)
    End Sub

    Public Sub ManuelleKonfiguration(ausloesendesControl As Control, reagierendeControls As IEnumerable(Of Control), hintergrundFarbe As Color)
        ' ToArray copies the sequence, so later changes to the caller's collection do not alter
        ' the stored set.
        EinOderZusammenfuegen(ausloesendesControl, reagierendeControls.ToArray, hintergrundFarbe)
    End Sub

    Public Sub ManuelleEntkopplung(ausloesendesControl As Control, reagierendeControls As IEnumerable(Of Control))
        Entkoppeln(ausloesendesControl, reagierendeControls)
    End Sub

#End Region

#Region "Private methods"

    Private Sub Entkoppeln(ausloeser As Control, reagierende As IEnumerable(Of Control))
        Dim results As Extendee = Nothing

        If Me._extendees.TryGetValue(ausloeser, results) Then
            ' Example: a trigger with a, b and c, decoupled from b, keeps a and c under a new
            ' Extendee with the same colour. Decoupling all three removes the trigger entirely.
            Dim finalComponents = results.ReagierendeControls.ToList
            Dim hintergrundFarbe = results.HighlighHintergrundFarbe

            finalComponents.RemoveAll(Function(x) reagierende.Contains(x))

            ' The new Extendee keeps only the common colour; a special-colour map set on the old
            ' one is not carried over.
            UnsubscribeEvents(results)
            Me._extendees.Remove(ausloeser)

            If finalComponents.Any Then
                results = New Extendee(ausloeser, finalComponents.ToArray, hintergrundFarbe)
                SubscribeEvents(results)
                Me._extendees.Add(ausloeser, results)
            End If
        End If
    End Sub

    Private Sub EinOderZusammenfuegen(ausloeser As Control, reagierende As Control(), hintergrund As Color)
        Dim extendee As Extendee = Nothing

        ' An existing entry is merged: existing a and b plus new b and c give a, b and c, and the
        ' colour passed now replaces the earlier one.
        If Me._extendees.TryGetValue(ausloeser, extendee) Then
            Dim newComponents As New List(Of Control)(extendee.ReagierendeControls)
            newComponents.AddRange(reagierende)
            Dim finalComponents = newComponents.Distinct.ToList

            UnsubscribeEvents(extendee)
            Me._extendees.Remove(ausloeser)

            reagierende = finalComponents.ToArray
        End If

        extendee = New Extendee(ausloeser, reagierende, hintergrund)

        SubscribeEvents(extendee)
        ' Add cannot meet a duplicate key, because any earlier entry for this trigger was removed
        ' above.
        Me._extendees.Add(ausloeser, extendee)
    End Sub

#Region "Special treatment for components with children for TableLayoutPanelCellExtender"

    Private Sub SetzeHindergrundFarben(sender As Object, highlight As Boolean)
        Dim farben As Extendee = Nothing

        ' Senders without an entry are ignored, so events from a decoupled trigger change nothing.
        If _extendees.TryGetValue(sender, farben) Then
            farben.Highlight(highlight)
        End If
    End Sub

#End Region

#Region "Event handler"

    Private Sub AusloeserMouseHover(sender As Object, e As EventArgs)
        ' When Enabled is False, both hover and leave are ignored, so no colour changes in either
        ' direction.
        If Not Me.Enabled Then Return
        SetzeHindergrundFarben(sender, True)
    End Sub

    Private Sub AusloeserMouseLeave(sender As Object, e As EventArgs)
        If Not Me.Enabled Then Return
        SetzeHindergrundFarben(sender, False)
    End Sub

    ''' <summary>
    ''' Wenn der Auslösende Handle gelöscht wird/dasControl freigegeben wird, wird
    ''' die Verbindung zwischen Auslösendem Control und den reagierenden Controls freigegeben.
    ''' 
    ''' In der WPF-Welt wäre diese Code hier unnötig.
    ''' </summary>
    Private Sub OnAusloeserHandleDestroyed(sender As Object, e As System.EventArgs)
        Dim extendee As Extendee = Nothing

        ' Any HandleDestroyed, including one from handle recreation, ends the coupling; the
        ' trigger must then be configured again.
        If Me._extendees.TryGetValue(sender, extendee) Then
            Me.UnsubscribeEvents(extendee)
            Me._extendees.Remove(sender)
        End If
    End Sub

#End Region

#Region "Subscribe Events"

    Private Sub SubscribeEvents(kandidat As Extendee)
        AddHandler kandidat.Control.HandleDestroyed, AddressOf OnAusloeserHandleDestroyed
        ' MouseHover fires only after the pointer rests for the system hover time, so highlighting
        ' starts after a short delay, while MouseLeave resets at once.
        AddHandler kandidat.Control.MouseHover, AddressOf AusloeserMouseHover
        AddHandler kandidat.Control.MouseLeave, AddressOf AusloeserMouseLeave
    End Sub

    Private Sub UnsubscribeEvents(kandidat As Extendee)
        RemoveHandler kandidat.Control.MouseHover, AddressOf AusloeserMouseHover
        RemoveHandler kandidat.Control.MouseLeave, AddressOf AusloeserMouseLeave
        RemoveHandler kandidat.Control.HandleDestroyed, AddressOf OnAusloeserHandleDestroyed
    End Sub

    'for TableLayoutPanelCellExtender
    Private Sub SubscribeChildEvents(child As Extendee)
        SubscribeEvents(child)
    End Sub

#End Region

#End Region

End Class
End Namespace
