' Shows an about box for the running program. On load it reads the entry assembly's file version
' information to set the window title and icon. It then picks captions for two labels from the UI
' culture's language. Two link labels hand a web address and a mail address to the shell, and the
' OK button closes the form.
Imports System.Reflection
Imports System.Diagnostics

Public Class BaseDialog
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub linkNova_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkNova.LinkClicked
        ' Process.Start passes the address to whatever handler the shell has registered for it,
        ' and any failure, such as having no handler, is shown as a message box.
        Try
            Cursor.Current = Cursors.WaitCursor
            Process.Start("http://www.vendor.example")
            Cursor.Current = Cursors.Default
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        End Try
    End Sub

    Private Sub mailtoNOVA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles mailtoNOVA.LinkClicked
        Try
            Cursor.Current = Cursors.WaitCursor
            Process.Start("mailto:info@vendor.example")
            Cursor.Current = Cursors.Default
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        End Try
    End Sub

    Private Sub frmNOVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Anwendungsinformationen aus den Assemblyinformationen lesen
        Dim entryAssembly As Assembly = Assembly.GetEntryAssembly()
        ' GetEntryAssembly returns Nothing when the process was not started from a managed
        ' executable; in that case the title, the icon and both language labels all keep their
        ' designer values.
        If entryAssembly IsNot Nothing Then
            Dim fileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(entryAssembly.Location)

            Me.Text = fileVersionInfo.FileDescription
            ' The framework's call for the file's icon (as Context.ApplicationIcon): the shell32 call behind Tools.GetAssocIcon exists on Windows only.
            Me.Icon = Drawing.Icon.ExtractAssociatedIcon(fileVersionInfo.FileName)

            fileVersionInfo = Nothing

            ' Sprachabhängige Texte
            Dim sLanguageCode As String = System.Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName.ToUpper

            ' The two-letter code is upper-cased, so the culture "de-AT" gives "DE". Any language
            ' outside these five falls through to the English captions.
            Select Case sLanguageCode
                Case "DE"
                    lblEntwicklungDer.Text = "Eine Entwicklung der"
                    lblLand.Text = "Deutschland"
                Case "EN"
                    lblEntwicklungDer.Text = "A development of"
                    lblLand.Text = "Germany"
                Case "FR"
                    lblEntwicklungDer.Text = "Un développement de"
                    lblLand.Text = "Allemagne"
                Case "ES"
                    lblEntwicklungDer.Text = "Un desarrollo de"
                    lblLand.Text = "Alemania"
                Case "IT"
                    lblEntwicklungDer.Text = "Uno sviluppo di"
                    lblLand.Text = "Germania"
                Case Else
                    lblEntwicklungDer.Text = "A development of"
                    lblLand.Text = "Germany"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Closing is the only action of the OK button; it sets no DialogResult itself.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
