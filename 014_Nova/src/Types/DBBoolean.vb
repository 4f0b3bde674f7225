' Concrete DBType wrappers for Boolean, Integer, Long, Single, Double, Decimal and Date database
' values. Each class only forwards its constructor argument to DBType and lists in GetValidTypes
' the exact runtime types that the base constructor accepts. The lists widen along the numeric
' types, so a DBLong accepts a boxed Integer but a DBInteger rejects a boxed Long with
' InvalidCastException. Nothing or DBNull yields an empty instance in every class.
Namespace Types
	<Obsolete("Ab .NET 2.0 gibt es eine .NET eigene Implementierung. Nullable(Of T)")>
	Public Class DBBoolean
		Inherits DBType(Of Boolean)

		Public Sub New(ByVal pValue As Object)
			MyBase.new(pValue)
		End Sub

		Protected Overrides Function GetValidTypes() As System.Collections.Generic.List(Of System.Type)
			Return New Collections.Generic.List(Of Type)(New Type() {GetType(Boolean)})
		End Function

	End Class
	<Obsolete("Ab .NET 2.0 gibt es eine .NET eigene Implementierung. Nullable(Of T)")>
	Public Class DBInteger
		Inherits DBType(Of Integer)

		Public Sub New(ByVal pValue As Object)
			MyBase.new(pValue)
		End Sub

		Protected Overrides Function GetValidTypes() As System.Collections.Generic.List(Of System.Type)
			' Byte through Integer are accepted, but a boxed Long is rejected even when its value
			' would fit.
			Return New Collections.Generic.List(Of Type)(New Type() {GetType(Byte), GetType(SByte), GetType(Short), GetType(Integer)})
		End Function
	End Class
	<Obsolete("Ab .NET 2.0 gibt es eine .NET eigene Implementierung. Nullable(Of T)")>
	Public Class DBLong
		Inherits DBType(Of Long)

		Public Sub New(ByVal pValue As Object)
			MyBase.new(pValue)
		End Sub

		Protected Overrides Function GetValidTypes() As System.Collections.Generic.List(Of System.Type)
			Return New Collections.Generic.List(Of Type)(New Type() {GetType(Byte), GetType(SByte), GetType(Short), GetType(Integer), GetType(Long)})
		End Function

	End Class
	<Obsolete("Ab .NET 2.0 gibt es eine .NET eigene Implementierung. Nullable(Of T)")>
	Public Class DBSingle
		Inherits DBType(Of Single)

		Public Sub New(ByVal pValue As Object)
			MyBase.new(pValue)
		End Sub

		Protected Overrides Function GetValidTypes() As System.Collections.Generic.List(Of System.Type)
			' Decimal is in this list and Double is not, so a boxed Double passed to DBSingle
			' throws in the base constructor.
			Return New Collections.Generic.List(Of Type)(New Type() {GetType(Byte), GetType(SByte), GetType(Short), GetType(Integer), GetType(Long), GetType(Single), GetType(Decimal)})
		End Function
	End Class
	<Obsolete("Ab .NET 2.0 gibt es eine .NET eigene Implementierung. Nullable(Of T)")>
	Public Class DBDouble
		Inherits DBType(Of Double)

		Public Sub New(ByVal pValue As Object)
			MyBase.new(pValue)
		End Sub

		Protected Overrides Function GetValidTypes() As System.Collections.Generic.List(Of System.Type)
			Return New Collections.Generic.List(Of Type)(New Type() {GetType(Byte), GetType(SByte), GetType(Short), GetType(Integer), GetType(Long), GetType(Single), GetType(Double), GetType(Decimal)})
		End Function
	End Class
	<Obsolete("Ab .NET 2.0 gibt es eine .NET eigene Implementierung. Nullable(Of T)")>
	Public Class DBDecimal
		Inherits DBType(Of Decimal)

		Public Sub New(ByVal pValue As Object)
			MyBase.new(pValue)
		End Sub
		Protected Overrides Function GetValidTypes() As System.Collections.Generic.List(Of System.Type)
			' Byte, SByte, Short, Integer and Long are accepted, while a boxed Single or Double
			' throws.
			Return New Collections.Generic.List(Of Type)(New Type() {GetType(Byte), GetType(SByte), GetType(Short), GetType(Integer), GetType(Long), GetType(Decimal)})
		End Function
	End Class
	<Obsolete("Ab .NET 2.0 gibt es eine .NET eigene Implementierung. Nullable(Of T)")>
	Public Class DBDate
		Inherits DBType(Of Date)

		Public Sub New(ByVal pValue As Object)
			MyBase.new(pValue)
		End Sub
		Protected Overrides Function GetValidTypes() As System.Collections.Generic.List(Of System.Type)
			' Only an exact Date passes, so a date string is rejected rather than parsed.
			Return New Collections.Generic.List(Of Type)(New Type() {GetType(Date)})
		End Function
	End Class
End Namespace ' Nova.Types
