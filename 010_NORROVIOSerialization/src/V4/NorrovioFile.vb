' Base for V4 file types, each of which reports ModelVersion 4 from ModelInfo.Version.
Namespace V4
	Public MustInherit Class NorrovioFile
		Inherits NorrovioFileBase

#Region "Eigenschaften"
		Public Overrides ReadOnly Property ModelVersion As Double
			Get
				Return ModelInfo.Version
			End Get
		End Property
#End Region

#Region "Konstruktor"

#End Region

	End Class
End Namespace
