Namespace WindowList

   ''' <summary>
   ''' The entry of one window in the application's window list. A window is listed from when it is
   ''' shown until it is closed; Title is the text of the entry and the caption of the window.
   ''' </summary>
   Public Class WindowList

      Private Shared ReadOnly _windows As New List(Of WindowList)

      Private ReadOnly _form As Form
      Private ReadOnly _key As String
      Private _title As String

      ''' <param name="form">The window of this entry.</param>
      ''' <param name="key">Keyword that groups the entry in the list, for example "Drucken".</param>
      ''' <param name="title">Text of the entry.</param>
      Public Sub New(form As Form, key As String, title As String)
         _form = form
         _key = key
         Me.Title = title
         AddHandler form.Shown, Sub() If Not _windows.Contains(Me) Then _windows.Add(Me)
         AddHandler form.FormClosed, Sub() _windows.Remove(Me)
      End Sub

      ''' <summary>The open windows, in the order they were shown.</summary>
      Public Shared ReadOnly Property Windows As IReadOnlyList(Of WindowList)
         Get
            Return _windows.AsReadOnly()
         End Get
      End Property

      Public ReadOnly Property Form As Form
         Get
            Return _form
         End Get
      End Property

      Public ReadOnly Property Key As String
         Get
            Return _key
         End Get
      End Property

      Public Property Title As String
         Get
            Return _title
         End Get
         Set(value As String)
            _title = value
            _form.Text = value
         End Set
      End Property

   End Class

End Namespace
