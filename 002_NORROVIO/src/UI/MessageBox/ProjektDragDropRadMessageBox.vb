' Modal three-way choice (new project, load additionally, cancel) shown after a project drag-drop.
' The constructor is private, so callers go through ShowMessageBox, which shows the form modally
' and returns the chosen value.
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common

Namespace UI.MessageBox
Public Class ProjektDragDropRadMessageBox : Inherits NorrovioForm
  Private _messageBoxResult As ProjektDragDropMessageBoxResult

  Public Shared Function ShowMessageBox(owner As IWin32Window) As ProjektDragDropMessageBoxResult
    Using iMessageBox As New ProjektDragDropRadMessageBox()
      iMessageBox.ShowDialog(owner)
      ' The result is read inside the Using block, before the form is disposed.
      Return iMessageBox.MessageBoxResult
    End Using
  End Function

  Private Sub New()
    MyBase.New()
    InitializeComponent()
    ' Texts are set in the constructor, before the form loads. Abbrechen is the default, so
    ' closing the window without using one of the three buttons leaves Abbrechen as the result.
    SetTranslations()
    _messageBoxResult = ProjektDragDropMessageBoxResult.Abbrechen
  End Sub

  Private Sub NeuesProjektRadButton_Click(sender As Object, e As EventArgs) Handles NeuesProjektRadButton.Click
    Cursor.Current = Cursors.WaitCursor
    CloseWithResult(ProjektDragDropMessageBoxResult.NeuesProjekt)
  End Sub

  Private Sub RegelstreckeHinzuladenRadButton_Click(sender As Object, e As EventArgs) Handles RegelstreckeHinzuladenRadButton.Click
    Cursor.Current = Cursors.WaitCursor
    CloseWithResult(ProjektDragDropMessageBoxResult.ProjektHinzuladen)
  End Sub

  Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles AbbrechenRadButton.Click
    Cursor.Current = Cursors.WaitCursor
    CloseWithResult(ProjektDragDropMessageBoxResult.Abbrechen)
  End Sub

  Public ReadOnly Property MessageBoxResult As ProjektDragDropMessageBoxResult
    Get
      Return _messageBoxResult
    End Get
  End Property

  ''' <summary>
  ''' The result is stored before Close, because Close makes ShowDialog return and the caller reads
  ''' MessageBoxResult right after.
  ''' </summary>
  Private Sub CloseWithResult(projektDragDropMessageBoxResult As ProjektDragDropMessageBoxResult)
    _messageBoxResult = projektDragDropMessageBoxResult
    Close()
  End Sub

  Private Sub SetTranslations()
    Text = gApp.Language.Text("Msg_DragDropAbfrage_Titel")
    MessageDragDropAbfrageLabel.Text = gApp.Language.Text("Msg_DragDropAbfrage")
    NeuesProjektRadButton.Text = gApp.Language.Text("Menu_NeuesProjekt")
    RegelstreckeHinzuladenRadButton.Text = gApp.Language.Text("Ribbon_Hinzuladen")
    AbbrechenRadButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")
  End Sub

End Class
End Namespace
