Namespace DBUpdate
Public Class SimpleTask
	Inherits BaseTask

	Public Sub New(ByVal pstrModulName As String, ByVal pdblVersion As Double, ByVal pstrDescription As String)
		MyBase.New(pstrModulName, pdblVersion, pstrDescription)
	End Sub

	''' <summary>
	''' Das DBUpdate wird nicht in der Update überschreibung druchgeführt.
	''' ==> Die aktualisierung wird über das OnUpdate im der Process Klasse durchgeführt.
	''' </summary>
	Public Overrides Sub Update()
		' Process never calls Update on a SimpleTask, because it passes these tasks to
		' OnDBUpdateSimpleTask. Reaching this line means Update was called directly.
		Throw New InvalidOperationException("Das DBUpdate wird nicht in der Update überschreibung druchgeführt." & vbNewLine & _
											"==> Die aktualisierung wird über das OnUpdate im der Process Klasse durchgeführt.")
	End Sub
End Class
End Namespace
