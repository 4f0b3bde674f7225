' Base class that tags each inheriting V4_4 entity with model version 4.4.
Namespace V4_4
	Public MustInherit Class UpgradableEntity
		Inherits UpgradableEntityBase

		Public Overrides ReadOnly Property ModelVersion As Double
			Get
				Return 4.4
			End Get
		End Property
	End Class
End Namespace
