' A dialog for editing a title and a comment, with bold, italic and underline toggles for the
' comment's rich text. On load it copies the title's font to the comment box, translates the
' captions and fills both fields from the properties. A comment that is not already RTF is
' converted to RTF first. Clicking the apply button copies the edited values back into the
' properties.
Imports NORROVIO.UI.Common
Imports NORROVIO.Extensions

Namespace UI
Public Class RegelstreckentexteBearbeiten

    Public Sub New(titel As String, kommentar As String)
        Me.InitializeComponent()

        Me.Titel = titel
        Me.Kommentar = kommentar
    End Sub

    Public Property Titel As String
    Public Property Kommentar As String

    Private Sub UebernehmenButton_Click(sender As Object, e As EventArgs) Handles UebernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        WriteData()
    End Sub

    Private Sub FormatButton_Click(sender As Object, e As EventArgs) Handles FettRadButton.Click, KursivRadButton.Click, UnterstrichenRadButton.Click
        Dim formatStyle = CType(sender, Telerik.WinControls.UI.RadButton).Font.Style
        If KommentarRichTextBox.SelectionFont Is Nothing Then Return
        ' Xor flips only the button's own style bit, so bold on a Bold|Italic selection leaves
        ' Italic.
        Dim fontStyle = KommentarRichTextBox.SelectionFont.Style Xor formatStyle
        KommentarRichTextBox.SelectionFont = New Drawing.Font(KommentarRichTextBox.SelectionFont, fontStyle)
        ' Returns focus to the comment box so editing continues on the same selection.
        KommentarRichTextBox.Select()
    End Sub

    Private Sub RegelstreckentexteBearbeiten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        KommentarRichTextBox.Font = TitelTextBox.Font
        Me.SetDefaultIcon()
        SetTranslations()
        ReadData()
    End Sub

    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("Projekt_TitelUndKommentar")

        TitelLabel.Text = Main.gApp.Language.Text("Projekt_Titel")
        KommentarLabel.Text = Main.gApp.Language.Text("Projekt_Kommentar")

        UebernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    ''' <summary>
    ''' A temporary, disposed RichTextBox wraps plain text in RTF markup.
    ''' </summary>
    Private Function FormatAsRTF(ByVal text As String) As String
        Using rtfBox As New RichTextBox
            rtfBox.Text = text
            Return rtfBox.Rtf
        End Using
    End Function

    Private Sub ReadData()
        TitelTextBox.Text = Me.Titel
        ' Text not starting with the RTF header is treated as plain text.
        If Not String.IsNullOrEmpty(Me.Kommentar) AndAlso Not Me.Kommentar.StartsWith("{\rtf1") Then
            Me.Kommentar = FormatAsRTF(Me.Kommentar)
        End If
        ' Appending an empty string turns Nothing into "" before it is assigned to Rtf.
        KommentarRichTextBox.Rtf = Me.Kommentar & ""
    End Sub

    Private Sub WriteData()
        Me.Titel = TitelTextBox.Text
        ' After this the comment is always RTF, even if it was given as plain text.
        Me.Kommentar = KommentarRichTextBox.Rtf
    End Sub
End Class
End Namespace
