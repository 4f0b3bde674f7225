' Exception whose German text names a last task and a new task through their ToString output; the
' text is built once in the constructor and returned from ToString, not Message.
Namespace DBUpdate
Public Class InvalidTaskVersion
  Inherits Exception

  Private mstrException As String

  Public Sub New(ByVal pTask As BaseTask, ByVal pTaskNeu As BaseTask)
    MyBase.New()
    mstrException = "In der DB-Update Aufgabenliste ist eine Aufgabe mit einer höheren oder gleichen Versionsnummer definiert. " + vbNewLine + "Es können nur Aufgaben mit einer höheren Versionsnummer hinzugefügt werden. " + vbNewLine + "Letzte Aufgabe: " + vbNewLine + pTask.ToString + vbNewLine + "Neue Aufgabe: " + vbNewLine + pTaskNeu.ToString
  End Sub

  Public Overrides Function ToString() As String
    Return mstrException
  End Function

End Class
End Namespace
