''' <summary>
''' Shows the text of an exception handler's XML in a dialog and lets the user print it, save it as
''' an XML file, mail it or post it to a web service. The handler comes in through the constructor
''' and is kept in one field, which every toolbar and menu handler calls into. Each action sets a
''' wait cursor first. Each action catches any exception and shows its message in a message box, so
''' no error leaves the dialog.
''' </summary>
Public Class ExceptionHandlerDialog
    Inherits BaseDialog
    Private mobjExceptionHandler As Utility.ExceptionHandler

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' The constructor takes an instance of <see>ExceptionHandler</see>
    ''' </summary>
    ''' <param name="pExHandler">Instance of <see>ExceptionHandler</see></param>
    ''' -----------------------------------------------------------------------------
    Public Sub New(ByVal pExHandler As Utility.ExceptionHandler)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Save the ExceptionHandler and show the text of the ExceptionHandler
        mobjExceptionHandler = pExHandler
        ' The inner text of the handler's XML, with all markup left out, fills the message box; a
        ' null handler or null Xml throws here before the dialog is shown.
        Me.txtMessage.Text = Me.mobjExceptionHandler.Xml.InnerText.ToString

    End Sub

#Region " Properties "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Gets the Instance of <see>ExceptionHandler</see> 
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public ReadOnly Property ExceptionHandler() As Utility.ExceptionHandler
        Get
            Return mobjExceptionHandler
        End Get
    End Property


#End Region

    Private Sub ToolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Print Button is pressed
            If e.Button.ToString.ToUpper = Me.btnPrint.ToString.ToUpper Then
                Dim PDlg As New PrintDialog
                PDlg.Document = New Printing.PrintDocument
                ' Printing runs only when the user confirms the dialog, so the document keeps the
                ' printer settings chosen there.
                If PDlg.ShowDialog = DialogResult.OK Then
                    Me.mobjExceptionHandler.Print(PDlg.Document)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mnuSaveAsFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveAsFile.Click
        Try
            Dim dlg As New SaveFileDialog
            dlg.Filter = "Fehlemeldungsdateien (XML)|*.XML"
            dlg.DefaultExt = "XML"
            ' Nothing is written if the user cancels; DefaultExt adds the XML extension when the
            ' typed name has none.
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                Me.mobjExceptionHandler.PublishXML(dlg.FileName)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Try
            Dim PDlg As New PrintDialog
            Cursor.Current = Cursors.WaitCursor
            PDlg.Document = New Printing.PrintDocument
            ' This menu path never shows the print dialog, so the new document prints with default
            ' printer settings.
            Me.mobjExceptionHandler.Print(PDlg.Document)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mnuMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMail.Click
        Me.SendMail()
    End Sub

    Private Sub SendMail()
        ' Send eMail
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The report is always mailed to one fixed recipient; a failure only shows its
            ' message.
            Me.mobjExceptionHandler.Mail("info@vendor.example")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mnuInternet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInternet.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.mobjExceptionHandler.Publish("http://www.vendor.example/service.asp?cmd=Notify")
            ' The confirmation appears only when Publish returns without throwing.
            MessageBox.Show("Internet-Nachricht versendet!")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
