Imports System.ComponentModel
Imports Telerik.WinControls

Namespace Controls
''' <summary>
''' Telerik Link Label Control
''' </summary>
Public Class RadLinkLabel
    Inherits Telerik.WinControls.UI.RadLabel


#Region "Constructor"
    Public Sub New()
        Me.ForeColor = Color.Blue
        Me.VisitedColor = Color.Purple
        ' Telerik themes are looked up by this class name, so this control is styled as a plain
        ' RadLabel.
        MyBase.ThemeClassName = GetType(Telerik.WinControls.UI.RadLabel).FullName
    End Sub
#End Region

#Region "Members"
    Private _Link As String
    Private _VisitedColor As Color
    Private _HoverFont As System.Drawing.Font
#End Region

#Region "Properties"
    ''' <summary>
    ''' Gets or sets the URL of the link.
    ''' </summary>
    ''' <value>The URL of the link.</value>
    ''' <remarks>It uses <see cref="System.Diagnostics.Process">Process.Start</see> 
    ''' to open the site in the default web browser</remarks>
    <DefaultValue("")>
    Public Property Link() As String
        Get
            Return Me._Link
        End Get
        Set(ByVal value As String)
            Me._Link = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the color of the label when the link has been visited.
    ''' Default value is <see cref="Color.Purple">Purple</see>.
    ''' </summary>
    <DefaultValue(GetType(Color), "Purple")>
    Public Property VisitedColor() As Color
        Get
            Return Me._VisitedColor
        End Get
        Set(ByVal value As Color)
            Me._VisitedColor = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the foreground color of the control.
    ''' Default value is <see cref="Color.Blue">Blue</see>.
    ''' </summary>
    ''' <returns>One of the <see cref="System.Drawing.Color">Color</see> 
    ''' values that represents the foreground color of the control. The default is <see cref="System.Drawing.Color.Blue">Blue</see>.
    ''' </returns>
    <DefaultValue(GetType(Color), "Blue")>
    Public Overrides Property ForeColor As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As Color)
            MyBase.ForeColor = value
        End Set
    End Property
#End Region

#Region "Events"
    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
        ' The visited colour is applied on every click, even when Link is empty and nothing is
        ' opened.
        Me.ForeColor = Me.VisitedColor
        If (Not String.IsNullOrEmpty(Me.Link)) Then
            Cursor.Current = Cursors.WaitCursor
            ' Using disposes the returned process handle at once. Using with Nothing is allowed,
            ' so a start that returns no process does not fail here. Exceptions from Process.Start
            ' propagate out of OnClick.
            Using System.Diagnostics.Process.Start(Me.Link)
            End Using
        End If

    End Sub


    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
        ' This replaces the whole font style with Underline. OnMouseLeave sets it back to Regular.
        Me.ReplaceHoverFont(FontStyle.Underline)
        MyBase.Cursor = Cursors.Hand
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        Me.ReplaceHoverFont(FontStyle.Regular)
        MyBase.Cursor = Cursors.Default
    End Sub

    Private Sub ReplaceHoverFont(ByVal style As FontStyle)
        Dim oldFont As System.Drawing.Font = Me._HoverFont
        Me._HoverFont = New System.Drawing.Font(MyBase.Font, style)
        MyBase.Font = Me._HoverFont
        If oldFont IsNot Nothing Then oldFont.Dispose()
    End Sub

    Protected Overrides Sub OnToolTipTextNeeded(ByVal sender As Object, ByVal e As Telerik.WinControls.ToolTipTextNeededEventArgs)
        MyBase.OnToolTipTextNeeded(sender, e)
        ' The tooltip shows the address, which is empty when Link is unset.
        e.ToolTipText = Link
    End Sub

#End Region

End Class
End Namespace
