' Represents a single field, operator and value filter and converts it to and from Telerik's
' FilterDescriptor. CompositeFilterDescriptor derives from it and overrides ToTelerik, so a tree
' of descriptors converts by calling ToTelerik on its root. FromTelerik goes the other way and
' picks the matching type.
Imports Telerik.WinControls.Data

Namespace Filter
	Public Class FilterDescriptor
		''' <summary>
		''' Protected, so subclasses such as CompositeFilterDescriptor can construct themselves
		''' without field values.
		''' </summary>
		Protected Sub New()
		End Sub
		Private Sub New(feldname As String, filterOperator As FilterOperator, wert As Object)
			Me.Feldname = feldname
			Me.FilterOperator = filterOperator
			Me.Wert = wert
		End Sub

		Public Property Feldname As String

		Public Property FilterOperator As FilterOperator

		Private _Wert As Object
		Public Property Wert() As Object
			Get
				Return _Wert
			End Get
			Set(ByVal value As Object)
				_Wert = value
			End Set
		End Property

		Public Overrides Function ToString() As String
			Return String.Format("{0} {1} {2}", Feldname, FilterOperator.ToString, Wert)
		End Function

		Public Overridable Function ToTelerik() As Telerik.WinControls.Data.FilterDescriptor
			Return New Telerik.WinControls.Data.FilterDescriptor(Feldname, FilterOperator, Wert) With {.IsFilterEditor = True}
		End Function

		''' <summary>
		''' A Telerik composite also passes as a FilterDescriptor, so the TryCast test must come
		''' first. Without it, a composite would turn into a plain descriptor and lose its children.
		''' </summary>
		Public Shared Function FromTelerik(filterDescriptor As Telerik.WinControls.Data.FilterDescriptor) As FilterDescriptor
			Dim compositeFilter = TryCast(filterDescriptor, Telerik.WinControls.Data.CompositeFilterDescriptor)
			If compositeFilter Is Nothing Then
				Return New FilterDescriptor(filterDescriptor.PropertyName, filterDescriptor.Operator, filterDescriptor.Value)
			Else
				Return CompositeFilterDescriptor.FromTelerik(compositeFilter)
			End If
		End Function
	End Class
End Namespace
