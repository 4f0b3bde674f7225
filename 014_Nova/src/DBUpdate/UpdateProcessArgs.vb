' Reports progress for one task: the action taken and a whole-number percentage of finished tasks
' over the open-task count.
Namespace DBUpdate
Public Class UpdateProcessArgs
	Inherits EventArgs

	Public Enum ActionID
		UpdateBegin = 1
		UpdateFinished = 2
		UpdateFailed = 3
	End Enum

	Private mintProgressPercentage As Integer
	Private mAction As ActionID
	Private mTask As BaseTask

	Public Sub New(ByVal pTask As BaseTask, ByVal pAction As ActionID, ByVal pintOpenTasksCount As Integer, ByVal pintCurrentTask As Integer)
		mTask = pTask
		mAction = pAction
		' Math.Round rounds halves to even; for example, 1 of 8 gives 12.5, which becomes 12. With
		' an open-task count of zero the quotient is not finite, and CInt throws
		' OverflowException.
		mintProgressPercentage = CInt(System.Math.Round(CDbl(pintCurrentTask) / pintOpenTasksCount * 100, 0))
	End Sub

	Public ReadOnly Property Task() As BaseTask
		Get
			Return mTask
		End Get
	End Property

	Public ReadOnly Property Action() As ActionID
		Get
			Return mAction
		End Get
	End Property

	Public ReadOnly Property ProgressPercentage() As Integer
		Get
			Return mintProgressPercentage
		End Get
	End Property
End Class
End Namespace
