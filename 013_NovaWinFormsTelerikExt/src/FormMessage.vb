Imports Telerik.WinControls.UI

Namespace Global.NORROVIO.UI.Common
''' <summary>
''' A message window: the title, the message, an optional image and an OK button. Callers can put
''' buttons of their own into the button row.
''' </summary>
Public Class FormMessage
    Inherits RadForm

    Private ReadOnly _buttonPanel As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True,
        .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(6)}

    Public Sub New(title As String, message As String, image As Image, topMost As Boolean, size As Size)
        Me.Text = title
        Me.TopMost = topMost
        Me.ClientSize = size
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False

        Dim okButton = New RadButton With {.Text = "OK", .DialogResult = DialogResult.OK}
        _buttonPanel.Controls.Add(okButton)
        Me.AcceptButton = okButton

        Me.Controls.Add(New RadLabel With {.AutoSize = False, .TextWrap = True, .Dock = DockStyle.Fill, .Padding = New Padding(10), .Text = message})
        If image IsNot Nothing Then
            Me.Controls.Add(New PictureBox With {.Image = image, .Dock = DockStyle.Left, .Width = image.Width + 20, .SizeMode = PictureBoxSizeMode.CenterImage})
        End If
        Me.Controls.Add(_buttonPanel)
    End Sub

    ''' <summary>
    ''' Shows the element as a button of the button row at the given position (the OK button is at
    ''' 0); clicking it ends the box as OK does and, once the box is hidden and its owner enabled
    ''' again, clicks the element.
    ''' </summary>
    Public Sub AddCustomButton(button As RadButtonElement, index As Integer)
        Dim customButton = New RadButton With {.Text = button.Text, .Enabled = button.Enabled, .DialogResult = DialogResult.OK}
        AddHandler customButton.Click, Sub() AddHandler VisibleChanged, Sub() button.PerformClick()
        _buttonPanel.Controls.Add(customButton)
        _buttonPanel.Controls.SetChildIndex(customButton, index)
    End Sub

End Class
End Namespace
