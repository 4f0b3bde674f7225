' A user control that combines a switch with an image and a text label and presents them as one
' filter button. IsToggled, Text and Image read and write the switch, label and picture box
' directly. Changes of the switch value are passed on as ToggleStateChanged unless _changeIntern
' is True. Clicks on the picture or the label both become OnUserAction.
Imports System.ComponentModel

Namespace UI.Controls
<DefaultEvent("OnUserAction")>
Public Class FilterToggleButton

    <Description("Tritt ein, wenn sich der Toggle-Status ändert.")>
    Public Event ToggleStateChanged As EventHandler
    <Description("Tritt ein, wenn der Benutzer auf das Bild oder den Text klickt.")>
    Public Event OnUserAction As EventHandler
    Private _changeIntern As Boolean

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Public Property IsToggled As Boolean
        Get
            Return Switch.Value
        End Get
        Set(value As Boolean)
            ' Writing only on a real difference keeps the switch from being assigned the value it
            ' already holds.
            If Switch.Value <> value Then Switch.Value = value
        End Set
    End Property

    <EditorBrowsable(ComponentModel.EditorBrowsableState.Always)>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    <Bindable(True)>
    Public Overrides Property Text As String
        Get
            Return TextLabel.Text
        End Get
        Set(value As String)
            TextLabel.Text = value
        End Set
    End Property

    Public Property Image As Image
        Get
            Return PictureBox.Image
        End Get
        Set(value As Image)
            PictureBox.Image = value
        End Set
    End Property

    Private Sub FilterToggleButton_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        ' Keeps the switch's element tree from taking the application-wide theme name.
        Switch.ElementTree.EnableApplicationThemeName = False
    End Sub

    Private Sub Switch_ValueChanged(sender As Object, e As EventArgs) Handles Switch.ValueChanged
        ' While the flag is True, switch changes are swallowed and subscribers are not notified.
        If _changeIntern Then Return
        RaiseEvent ToggleStateChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Picture and label share this one handler, so a click on either raises the same event; clicks
    ''' on the switch itself do not.
    ''' </summary>
    Private Sub UserAction(sender As Object, e As EventArgs) Handles PictureBox.Click, TextLabel.Click
        RaiseEvent OnUserAction(Me, New EventArgs())
    End Sub

End Class
End Namespace
