' Shows a contact form with fixed phone, fax and e-mail values, and fills every caption from the
' application's language texts when the form loads. The e-mail label behaves like a hyperlink.
' Hovering underlines it and shows a hand cursor, leaving restores bold green text, and clicking
' opens a mailto link. Each hover change creates a new font and disposes the previous one this
' form created.
Imports System.Drawing.Text
Imports Telerik.WinControls
Imports NORROVIO.UI.Common
Imports NORROVIO.Extensions

Namespace UI
Public Class Kontakt

#Region " Private Konstanten "

    Private Const Telefon As String = "+49 1234 567-0"
    Private Const Fax As String = "+49 1234 567-2999"
    Private Const Email As String = "norrovio@vendor.example"

#End Region

#Region " Properties "

    Private _linkBesucht As Boolean
    ''' <summary>
    ''' Last font this form created for EMailLabel, kept so the next swap can dispose it; the
    ''' label's initial font is not disposed by these handlers.
    ''' </summary>
    Private _eigeneSchrift As Font

#End Region

#Region " Public Events "

    Private Sub EMailLabel_MouseEnter(sender As Object, e As EventArgs) Handles EMailLabel.MouseEnter

        Dim neueSchrift As New Font(EMailLabel.Font.FontFamily, EMailLabel.Font.Size, FontStyle.Underline)
        EMailLabel.Font = neueSchrift
        ' The old font is disposed only after the label holds the new one, so the label never
        ' draws with a disposed font.
        _eigeneSchrift?.Dispose()
        _eigeneSchrift = neueSchrift
        EMailLabel.ForeColor = Color.Black
        EMailLabel.Cursor = Cursors.Hand
    End Sub

    Private Sub EMailLabel_MouseLeave(sender As Object, e As EventArgs) Handles EMailLabel.MouseLeave

        Dim neueSchrift As New Font(EMailLabel.Font.FontFamily, EMailLabel.Font.Size, FontStyle.Bold)
        EMailLabel.Font = neueSchrift
        _eigeneSchrift?.Dispose()
        _eigeneSchrift = neueSchrift
        EMailLabel.ForeColor = [Lib].Color.NORROVIOColors.FensaniaGruen
        EMailLabel.Cursor = Cursors.Default
    End Sub

    Private Sub EMailLabel_Click(sender As Object, e As EventArgs) Handles EMailLabel.Click

        Cursor.Current = Cursors.WaitCursor
        ' Builds the link from the label text, which SetTranslations sets to the Email constant.
        Nova.Tools.StartLink($"mailto:{EMailLabel.Text}")
    End Sub

    Private Sub Kontakt_Load(sender As Object, e As EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()

        SetTranslations()
    End Sub

#End Region

#Region " Private Methods "

    Private Sub SetTranslations()

        Me.Text = gApp.Language.Text("Ribbon_Kontakt")
        TitelLabel.Text = gApp.Language.Text("norrovio_lblKontakt1")
        UntertitelLabel.Text = gApp.Language.Text("norrovio_lblKontakt2")
        ' Caption, a space, then the number, e.g. a caption "Tel:" gives "Tel: +49 1234 567-0".
        TelefonLabel.Text = $"{gApp.Language.Text("norrovio_lblTel")} {Telefon}"
        FaxLabel.Text = $"{gApp.Language.Text("norrovio_lblFax")} {Fax}"
        EmailTitelLabel.Text = gApp.Language.Text("norrovio_lblEMail")
        EMailLabel.Text = Email
        SchließenButton.Text = gApp.Language.Text("norrovio_cmdSchliessen")

    End Sub

#End Region


End Class
End Namespace
