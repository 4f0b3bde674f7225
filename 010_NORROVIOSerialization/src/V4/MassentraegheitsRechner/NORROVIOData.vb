' This is the root object of a mass-inertia file with extension mtrx, and it holds one
' GesamtSystem.
Imports System.Xml.Serialization
Imports NORROVIO
Imports PELNOVAN.Tools

Namespace V4.MassentraegheitsRechner

	Public Class NORROVIOData
		Inherits NorrovioFile


#Region "Konstruktor"
		''' <summary>
		''' Die Konstruktoren der Klasse
		''' </summary>
		Sub New()
			' A default-constructed file, as XML deserialization creates it, starts with an empty
			' GesamtSystem rather than Nothing.
			MyClass.New(New GesamtSystem)
		End Sub
		Sub New(ByVal gesamtSystem As GesamtSystem)
			MyClass.GesamtSystem = gesamtSystem
		End Sub
#End Region

#Region "Eigenschaften"
		Public Overrides ReadOnly Property FileExtension As String
			Get
				Return "mtrx"
			End Get
		End Property
		Public Property GesamtSystem As GesamtSystem
#End Region

	End Class
End Namespace
