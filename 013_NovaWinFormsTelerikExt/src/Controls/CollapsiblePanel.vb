' A user control with a header (a button and a label) above a body panel that folds down to header
' height and unfolds back to a remembered height. The header button toggles IsExpanded, which
' routes to Expand or Collapse. Each of those first raises a cancelable "-ing" event, then swaps
' the arrow icon, shows or hides the body, sets the flag, resizes and raises the matching "-ed"
' event. OnSizeChanged keeps ExpandedHeight in step with resizing while expanded, so Expand
' restores the last expanded size.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports Nova.WinForms.Extensions
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace Controls


<Designer(GetType(Designers.CollapsiblePanelDesigner))>
<DefaultEvent(NameOf(CollapsiblePanel.Expanded))>
Partial Public Class CollapsiblePanel
    Inherits UserControl

#Region " Fields "

    ' icons
    Private Shared ReadOnly ArrowUpSvgImage As RadSvgImage = RadSvgImage.FromXml(My.Resources.ArrowUpSvgImageXml)
    Private Shared ReadOnly ArrowDownSvgImage As RadSvgImage = RadSvgImage.FromXml(My.Resources.ArrowDownSvgImageXml)

    ''' <summary>
    ''' Starts equal to the DefaultValue on Font, so an unchanged font is not written out by the
    ''' designer.
    ''' </summary>
    Private _font As Font = New Font("Segoe UI", 8.25!)
    Private _foreColor As Color = Color.Black
    Private _themeName As String
    Private _isExpanded As Boolean = True

#End Region

#Region " Events "

    Public Event Expanding As EventHandler(Of CancelEventArgs)
    Public Event Expanded As EventHandler
    Public Event Collapsing As EventHandler(Of CancelEventArgs)
    Public Event Collapsed As EventHandler

#End Region

    Public Sub New()
        InitializeComponent()

        ' Clearing Text goes through the override below, so it empties the header label.
        DoubleBuffered = True

        Text = Nothing
        HeaderButton.Focusable = False
    End Sub

#Region " Properties -- Data_ "

    <Browsable(True)>
    <EditorBrowsable(EditorBrowsableState.Always)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            ' Text has no storage of its own; it lives in the header label.
            Return HeaderLabel.Text
        End Get
        Set
            HeaderLabel.Text = Value
        End Set
    End Property

    <DefaultValue(GetType(Font), "Segoe UI, 8.25pt")>
    Public Overrides Property Font As Font
        Get
            Return _font
        End Get
        Set(value As Font)
            _font = value
            ' The header label is updated directly.
            HeaderLabel.Font = value
        End Set
    End Property

    <DefaultValue(GetType(Color), "Black")>
    Public Overrides Property ForeColor As Color
        Get
            Return _foreColor
        End Get
        Set(value As Color)
            _foreColor = value
            HeaderLabel.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Stays 0 until the first size change while expanded, because only OnSizeChanged and the
    ''' designer write it.
    ''' </summary>
    Public Property ExpandedHeight() As Integer

    <DefaultValue(True)>
    Public Property IsExpanded() As Boolean
        Get
            ' A flag of its own, not the body's visibility, which reads False while the form is
            ' unshown; Expand and Collapse are the only places that change it.
            Return _isExpanded
        End Get
        Set(value As Boolean)
            ' Setting the current value returns at once, so no events are raised.
            If value = IsExpanded Then Return

            If value = True Then
                Expand()
            Else
                Collapse()
            End If
        End Set
    End Property

    <Editor("Telerik.WinControls.UI.Design.ThemeNameEditor, Telerik.WinControls.UI.Design", GetType(UITypeEditor))>
    <DefaultValue("")>
    Public Property ThemeName As String
        Get
            Return _themeName
        End Get
        Set(value As String)
            _themeName = value
            ' Applies the theme to the whole control tree, including the header parts and the
            ' controls in the body.
            ThemeResolutionService.ApplyThemeToControlTree(Me, _themeName)
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property HeaderButton As RadButton
        Get
            Return _headerButton
        End Get
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property HeaderLabel As RadLabel
        Get
            Return _headerLabel
        End Get
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Friend ReadOnly Property ControlsContainer As DoubleBufferedTableLayoutPanel
        Get
            Return LayoutPanel
        End Get
    End Property

    ''' <summary>
    ''' Content serialization lets the designer save the controls placed inside the body panel.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    <Description("Gets the panel container which contains the controls of the CollapsiblePanel.")>
    Public ReadOnly Property PanelContainer As BorderPanel
        Get
            Return BodyPanel
        End Get
    End Property

#End Region

#Region " Methods "

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)

        ' Only an expanded height is recorded. Resizing to 200 while expanded stores 200, and a
        ' later Expand restores it.
        If IsExpanded Then ExpandedHeight = Height
        ' A height of 0 in MaximumSize means no height limit; only the width is capped to the
        ' control's width.
        PanelContainer.MaximumSize = New Size(Width, 0)
    End Sub

#End Region

#Region " Eventhandlers -- Control-Events etc. "

    Private Sub HeaderButton_Click(sender As Object, e As EventArgs) Handles _headerButton.Click
        ' Going through the property instead of calling Expand or Collapse directly keeps the
        ' equality check and the cancelable events in one path.
        IsExpanded = Not IsExpanded
    End Sub

#End Region

#Region " Functions -- Private "

    Private Sub Expand()
        ' raise an event so that the Expanding can be canceled
        Dim eCancel = New CancelEventArgs(False)
        RaiseEvent Expanding(Me, eCancel)

        ' A canceled expand leaves the icon, visibility, flag and height untouched.
        If eCancel.Cancel = True Then Return

        ' set image to up arrow
        HeaderButton.SvgImage = ArrowUpSvgImage

        ' show the panel container
        PanelContainer.Visible = True
        ' Set before the height change, so OnSizeChanged sees the control as expanded; it only
        ' records the same ExpandedHeight again.
        _isExpanded = True

        ' restore the expanded height
        Height = ExpandedHeight

        ' resume the layout for other controls used inside the panel container
        ResumePanelContainerLayout(False)

        ' raise Expanded event to inform anyone else
        RaiseEvent Expanded(Me, EventArgs.Empty)
    End Sub

    Private Sub Collapse()
        ' raise an event so that the Collapsing can be canceled
        Dim eCancel = New CancelEventArgs(False)
        RaiseEvent Collapsing(Me, eCancel)

        ' A canceled collapse also leaves layout unsuspended.
        If eCancel.Cancel = True Then Return

        ' suspend layout of the contained controls
        SuspendPanelContainerLayout()

        ' set image to down arrow
        HeaderButton.SvgImage = ArrowDownSvgImage

        ' hide the panel container
        PanelContainer.Visible = False
        ' Cleared before shrinking, so OnSizeChanged does not overwrite ExpandedHeight with the
        ' collapsed height. For example, with ExpandedHeight at 200, a 30-pixel header and margins
        ' of 3 and 3, the height becomes 36 and ExpandedHeight stays 200.
        _isExpanded = False

        ' resize
        Height = HeaderPanel.Height + HeaderPanel.Margin.Vertical

        ' raise collapsed event to inform anyone else
        RaiseEvent Collapsed(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Suspend layout for controls used inside the panel container.
    ''' </summary>
    Private Sub SuspendPanelContainerLayout()
        ' Each control returned by FindControls is suspended; ResumePanelContainerLayout walks the
        ' same list, so the two calls must stay paired.
        For Each ctrl As Control In PanelContainer.FindControls()
            ctrl.SuspendLayout()
        Next
    End Sub

    ''' <summary>
    ''' Resumes layout for controls used inside the panel container.
    ''' </summary>
    Private Sub ResumePanelContainerLayout(performLayout As Boolean)
        For Each ctrl As Control In PanelContainer.FindControls()
            ctrl.ResumeLayout(performLayout)
        Next
    End Sub

#End Region

End Class

''' <summary>
''' Uses Telerik's hidden control designer, so the layout panel cannot be selected at design time.
''' </summary>
<Designer("Telerik.WinControls.UI.Design.HiddenControlDesigner, Telerik.WinControls.UI.Design")>
Friend NotInheritable Class CollapsiblePanelControlsContainer
    Inherits DoubleBufferedTableLayoutPanel
End Class

''' <summary>
''' The body panel type gets its own designer; user controls are dropped into this panel.
''' </summary>
<Designer(GetType(Designers.CollapsiblePanelContainerDesigner))>
Friend NotInheritable Class CollapsiblePanelContainer
    Inherits BorderPanel
End Class

End Namespace
