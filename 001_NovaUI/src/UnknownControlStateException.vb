''' <summary>
''' Thrown when the controls of a form are in a state the code does not handle, for example when
''' none of a group of radio buttons is checked.
''' </summary>
Public Class UnknownControlStateException
   Inherits Exception

   Public Sub New(message As String)
      MyBase.New(message)
   End Sub

End Class
