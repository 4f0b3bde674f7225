' Carries one simple task to the process's handler and back. Successful starts as False, so a
' handler that never sets it makes the update fail. Exception is error text, not an exception
' object.
Namespace DBUpdate
Public Class UpdateArgs
	Inherits EventArgs

	Private mbSuccessful As Boolean
	Private mstrException As String
	Private mTask As BaseTask

	Public Sub New(ByVal pTask As BaseTask)
		mTask = pTask
	End Sub

	Public ReadOnly Property Task() As BaseTask
		Get
			Return mTask
		End Get
	End Property

	Public Property Successful() As Boolean
		Get
			Return mbSuccessful
		End Get
		Set(ByVal value As Boolean)
			mbSuccessful = value
		End Set
	End Property

	Public Property Exception() As String
		Get
			Return mstrException
		End Get
		Set(ByVal value As String)
			mstrException = value
		End Set
	End Property
End Class
End Namespace
