''' <summary>
''' Dialog for editing one string: set Value and optionally MaxLength before showing, Load copies
''' them into the text box, and only OK writes the text back to Value.
''' </summary>
Public Class TextBoxInput
    Inherits Telerik.WinControls.UI.RadForm
    Private ReadOnly _title As String
    Public Sub New(title As String)
        _title = title
        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Public Property Value() As String

    Public Property MaxLength() As Integer?

    Private Sub DocumentSelection_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load resets the cancel caption to its default, replacing the text from any earlier
        ' InitTextResources call.
        Me.InitTextResources()
        Me.Text = _title
        ' Without a value the text box keeps its own length limit.
        If Me.MaxLength.HasValue Then
            Me.RadTextBox1.MaxLength = Me.MaxLength.Value
        End If
        Me.RadTextBox1.Text = Me.Value
    End Sub

    Private Sub OkRadButton_Click(sender As Object, e As EventArgs) Handles OkRadButton.Click
        Me.Value = Me.RadTextBox1.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Public Sub InitTextResources(Optional cancelButtonText As String = "Cancel")
        Me.CancelRadButton.Text = cancelButtonText
    End Sub

End Class
