Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports Telerik.WinControls
Imports NORROVIO.UI.Manager.Sprache
Imports NORROVIO.UI.Controls.Infrastructure
Imports NORROVIO.Extensions
Imports Nova.Types

Namespace UI.Controls
<ProvideProperty("ScreenTipTextCode", GetType(Object))>
<ProvideProperty("ScreenTipImage", GetType(Object))>
<ProvideProperty("ScreenTipFallbackText", GetType(Object))>
Public Class ScreenTipExtender
    Inherits Component
    Implements IExtenderProvider

#Region "Methoden"

    ''' <summary>
    ''' Gibt die verwendeten Ressourcen frei und meldet die ScreenTip-Handler ab
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If

            ' Each handler delegate references this component, so it is removed from every
            ' RadControl it was attached to.
            For Each extendedComponent In _extendedControls.Values
                For Each radControl In extendedComponent.RadControls
                    RemoveHandler radControl.ScreenTipNeeded, AddressOf ShowScreenTip
                Next
            Next

            _screenTip.Dispose()
        Finally
            ' Finally runs base disposal even if releasing the handlers or the screen tip throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    ''' <summary>
    ''' Konstruktor, initialisiert Komponenten
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Konstruktor, nimmt Komponente selbst in übergebene Komponentensammlung auf
    ''' </summary>
    Public Sub New(container As IContainer)
        Me.New()
        ' Once in the container, this component is disposed together with it.
        container.[Add](Me)
    End Sub

    ''' <summary>
    ''' Gibt zu bestimmendem Element den ScreenTip zurück
    ''' </summary>
    <ExtenderProvidedProperty>
    <Category("ScreenTipExtender")>
    <DefaultValue("")>
    <Description("Text des ScreenTips")>
    <Editor(GetType(UITypeEditor), GetType(UITypeEditor))>
    Public Function GetScreenTipTextCode(target As Object) As String
        ' Even a getter creates and registers a missing entry, and with it the ScreenTipNeeded
        ' handler.
        Return GetExtendedComponent(target).TextCode
    End Function

    ''' <summary>
    ''' Legt zu bestimmendem Element den anzuzeigenden Text des ScreenTips fest
    ''' </summary>
    Public Sub SetScreenTipTextCode(target As Object, value As String)
        GetExtendedComponent(target).TextCode = value
    End Sub

    ''' <summary>
    ''' Gibt zu bestimmendem Element den ScreenTip zurück
    ''' </summary>
    <ExtenderProvidedProperty>
    <Category("ScreenTipExtender")>
    <DefaultValue("")>
    <Description("Fallbacktext des Screentips, falls kein Sprachcode angegeben wird")>
    <Editor(GetType(UITypeEditor), GetType(UITypeEditor))>
    Public Function GetScreenTipFallbackText(target As Object) As String
        Return GetExtendedComponent(target).FallbackText
    End Function

    ''' <summary>
    ''' Legt zu bestimmendem Element den anzuzeigenden Text des ScreenTips fest
    ''' </summary>
    Public Sub SetScreenTipFallbackText(target As Object, value As String)
        GetExtendedComponent(target).FallbackText = value
    End Sub

    ''' <summary>
    ''' Gibt zu bestimmendem Element das Bild des ScreenTips zurück
    ''' </summary>
    <ExtenderProvidedProperty>
    <Category("ScreenTipExtender")>
    <DefaultValue(GetType(Image), Nothing)>
    <Description("Bild des ScreenTips")>
    <Editor(GetType(ImageEditor), GetType(ImageEditor))>
    Public Function GetScreenTipImage(target As Object) As Image
        Return GetExtendedComponent(target).Image
    End Function

    ''' <summary>
    ''' Legt zu bestimmendem Element das anzuzeigende Bild fest
    ''' </summary>
    Public Sub SetScreenTipImage(target As Object, value As Image)
        GetExtendedComponent(target).Image = value
    End Sub

    ''' <summary>
    ''' Zeigt zum übergebenen Element den ScreenTip an
    ''' </summary>
    Private Sub ShowScreenTip(sender As Object, e As ScreenTipNeededEventArgs)
        ' Settings are looked up by the control that owns the element tree, not by the sender.
        Dim radControl = CType(e.Item.ElementTree, RadElementTree).Control

        Dim textCode = GetScreenTipTextCode(radControl)
        Dim fallbackText = GetScreenTipFallbackText(radControl)
        Dim image = GetScreenTipImage(radControl)
        Dim highlightMeldung = GetHighlightMeldungZusatz(sender, radControl)

        Dim text As String
        ' A text code takes precedence over the fallback text and is localized through the
        ' application language.
        If String.IsNullOrEmpty(textCode) Then
            ' The tip is removed only when there is no text code, no fallback text, no image and
            ' no highlight.
            If String.IsNullOrEmpty(fallbackText) AndAlso (image Is Nothing) AndAlso Not highlightMeldung.Value Then
                e.Item.ScreenTip = Nothing
                Exit Sub
            End If
            text = fallbackText
        Else
            text = Main.gApp.Language.Text(textCode)
        End If

        ' An active highlight replaces the text from either source with its tooltip.
        If highlightMeldung.Value Then
            text = highlightMeldung.Comment
        End If
        ' Only images larger than the tooltip size are scaled; smaller ones are shown unchanged.
        If image IsNot Nothing AndAlso Not image.Size.FitsInto(ImageSize.ToolTip) Then
            image = image.Scale(radControl, ImageSize.ToolTip)
        End If

        ' One shared NORROVIOScreenTip serves every control, so caption and image are overwritten on
        ' each request.
        _screenTip.CaptionElement.Text = text
        _screenTip.ContentElement.Image = image

        e.Delay = 5
        e.Item.ScreenTip = _screenTip
    End Sub

#Region "ExtenderProvider"

    ''' <summary>
    ''' Sucht zum gegebenen Objekt die passendem Einträge in der Map <see cref="_extendedControls"/> und gibt sie zurück. 
    ''' Falls keine gefunden wurde, wird ein neuer <see cref="ExtendedComponent"/> erzeugt, in <see cref="_extendedControls"/>
    ''' eingetragen und zurückgegeben.
    ''' </summary>
    ''' <returns>Zuvor in <see cref="_extendedControls"/> abgelegtes oder neu erzeugtes <see cref="ExtendedComponent"/></returns>
    Private Function GetExtendedComponent(target As Object) As ExtendedComponent

        Dim extendedComponent As ExtendedComponent = Nothing
        ' A direct key hit comes first. Otherwise every entry's RadControls are searched, so a
        ' RadControl inside an IScreenTipSupportControl resolves to its container's entry. The
        ' loop does not stop, so the last matching entry wins.
        If _extendedControls.TryGetValue(target, extendedComponent) = False Then
            For Each extendedControl In _extendedControls.Values
                If extendedControl.RadControls.Any(Function(stc) stc Is target) Then
                    extendedComponent = extendedControl
                End If
            Next
        End If

        If extendedComponent Is Nothing Then
            ' A new entry starts with no text and no image. The handler is attached only here, to
            ' the RadControls yielded at this moment. Controls added to ScreenTipControls later
            ' get no handler.
            extendedComponent = New ExtendedComponent(target, Nothing, Nothing)
            _extendedControls.Add(target, extendedComponent)

            For Each radControl As RadControl In extendedComponent.RadControls
                AddHandler radControl.ScreenTipNeeded, AddressOf ShowScreenTip
            Next
        End If

        Return extendedComponent
    End Function

    ''' <summary>
    ''' Prüft, ob die übergebene Komponente als 'Extendee' für diesen ExtenderProvider erlaubt ist.
    ''' </summary>
    ''' <param name="extendee">möglicher Extendee</param>
    ''' <returns>True, falls als 'Extendee' zulässig, ansonsten False</returns>
    Public Function CanExtend(extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
        ' Types outside these two get none of the three properties in the designer.
        Return (TypeOf extendee Is RadControl) OrElse (TypeOf extendee Is IScreenTipSupportControl)
    End Function

#End Region

    ''' <summary>
    ''' Suche die über den ScreenTip anzuzeigende Information. Poalitätsprüfung als extra Funktion, um 
    ''' rekursiv die Parents, d.h. z.B. umfassende Container durchgehen zu können.
    ''' </summary>
    Private Function GetHighlightMeldungZusatz(target As Object, control As Control) As CommentedValue(Of Boolean)
        ' The sender is checked first, then the control and its parent chain.
        Dim highlightMeldungen = TryCast(target, IHighlightMeldungen)
        If highlightMeldungen IsNot Nothing AndAlso highlightMeldungen.BorderHighlighted Then
            Return New CommentedValue(Of Boolean)(True, highlightMeldungen.BorderHighlightedTooltip)
        End If

        Return GetHighlightMeldungZusatz(control)
    End Function

    ''' <summary>
    ''' Suche die über den ScreenTip anzuzeigende Information, falls zu 
    ''' Parent-Control für Rahmenhervorhebung besteht.
    ''' </summary>
    Private Function GetHighlightMeldungZusatz(radControl As Control) As CommentedValue(Of Boolean)
        ' Recursion ends past the top-level parent with False. The nearest highlighted control in
        ' the chain supplies the tooltip.
        If radControl Is Nothing Then Return New CommentedValue(Of Boolean)(False)

        Dim highlightMeldungen = TryCast(radControl, IHighlightMeldungen)
        If highlightMeldungen IsNot Nothing AndAlso highlightMeldungen.BorderHighlighted Then
            Return New CommentedValue(Of Boolean)(True, highlightMeldungen.BorderHighlightedTooltip)
        End If

        Return GetHighlightMeldungZusatz(radControl.Parent)
    End Function
#End Region

#Region "Felder"

    Private ReadOnly _extendedControls As New Dictionary(Of Object, ExtendedComponent)
    Private ReadOnly _screenTip As New NORROVIOScreenTip
    Private components As IContainer

#End Region

#Region "ExtendedComponent"

    ''' <summary>
    ''' Hält zu einer erweiterten Komponente die Einstellungen des ScreenTips
    ''' </summary>
    Private Class ExtendedComponent

        Private ReadOnly _component As Object

        Public Sub New(component As Object, textCode As String, image As Image)
            If component Is Nothing Then
                Throw New ArgumentNullException(NameOf(component))
            End If

            _component = component
            Me.TextCode = textCode
            Me.Image = image
        End Sub

        ''' <summary>
        ''' Alle RadControls, die zur Komponente gehören
        ''' </summary>
        Public ReadOnly Property RadControls As IEnumerable(Of RadControl)
            Get
                Return GetRadControls(_component)
            End Get
        End Property

        Public Property FallbackText As String

        Public Property TextCode As String

        Public Property Image As Image

        ''' <summary>
        ''' Liefert die Komponente selbst, falls sie ein RadControl ist, ansonsten rekursiv
        ''' die RadControls ihrer ScreenTip-Controls
        ''' </summary>
        Private Iterator Function GetRadControls(parent As Object) As IEnumerable(Of RadControl)
            ' A RadControl yields only itself and none of its screen-tip controls. An
            ' IScreenTipSupportControl is searched recursively, and any other object yields
            ' nothing. The result is rebuilt on each enumeration.
            Dim radControl = TryCast(parent, RadControl)
            If radControl IsNot Nothing Then
                Yield radControl
            ElseIf TypeOf parent Is IScreenTipSupportControl Then
                For Each screenTipControl As Object In DirectCast(parent, IScreenTipSupportControl).ScreenTipControls
                    For Each childControl In GetRadControls(screenTipControl)
                        Yield childControl
                    Next
                Next
            End If
        End Function

    End Class

#End Region


End Class
End Namespace
