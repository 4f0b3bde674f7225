' Combines a check box and a picture box into one control, passing Checked, Image and Text
' straight through to them. CheckedChanged is raised only when the user changes the check box.
' When code sets Checked, the _changeIntern flag is raised around the assignment, and the
' state-change handler skips the event while that flag is set.
Imports System.ComponentModel

Namespace UI.Controls
Public Class ImageCheckBox

    <Description("Tritt ein, wenn sich der Aktivierungsstatus der CheckBox ändert.")>
    Public Event CheckedChanged As EventHandler(Of EventArgs)

    Public Property [Checked] As Boolean
        Get
            Return CheckBox.Checked
        End Get
        Set(value As Boolean)
            ' The prior flag value is restored in Finally rather than reset to False. A nested
            ' programmatic set therefore stays suppressed, and an exception from the check box
            ' still leaves the flag as it was.
            Dim changeIntern = _changeIntern
            _changeIntern = True
            Try
                CheckBox.Checked = value
            Finally
                _changeIntern = changeIntern
            End Try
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

    <EditorBrowsable(EditorBrowsableState.Always), Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    <Bindable(True)>
    Public Overrides Property Text As String
        Get
            Return CheckBox.Text
        End Get
        Set(value As String)
            CheckBox.Text = value
        End Set
    End Property

    Private _changeIntern As Boolean

    Private Sub CheckBox_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox.CheckStateChanged
        ' The wait cursor is set on every state change, programmatic ones included, because it
        ' comes before the suppression check.
        Cursor.Current = Cursors.WaitCursor
        If _changeIntern = False Then
            RaiseEvent CheckedChanged(Me, New EventArgs)
        End If
    End Sub
End Class
End Namespace
