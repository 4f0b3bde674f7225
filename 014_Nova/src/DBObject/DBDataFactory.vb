' Attribute that names the DBApplication data factory a DBObject class uses. Because Inherited is
' False, a subclass does not pick up its base class's attribute.
Imports System.Reflection

Namespace DBObject
<AttributeUsage(AttributeTargets.Class, Inherited:=False, AllowMultiple:=False)> _
Public Class DBDataFactory
	Inherits System.Attribute

	''' <summary>
	''' Returns Nothing when the class carries no DBDataFactory attribute.
	''' </summary>
	Public Shared Function GetDBDataFactory(ByVal pType As Type) As DBDataFactory
		Return CType(Attribute.GetCustomAttribute(pType, GetType(DBDataFactory)), DBDataFactory)
	End Function

	Public Shared Function GetDefaultDBDataFactory() As DBDataFactory
		Return New DBDataFactory("default")
	End Function

	Public Sub New(ByVal pstrDataFactoryName As String)
		mstrDataFactoryName = pstrDataFactoryName
	End Sub

	Public ReadOnly Property DataFactoryName() As String
		Get
			Return mstrDataFactoryName
		End Get
	End Property

	Private mstrDataFactoryName As String

End Class
End Namespace
