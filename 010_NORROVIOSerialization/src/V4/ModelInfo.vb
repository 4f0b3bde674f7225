' Defines the model version number, 4, that V4 files report.
Namespace V4
	Public Class ModelInfo

		Public Const Version As Double = 4

	End Class
End Namespace
