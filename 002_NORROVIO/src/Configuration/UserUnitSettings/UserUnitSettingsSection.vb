' Declares the userUnitSettings configuration section, which holds one chosen unit per measured
' quantity plus a unit system for the whole section. Each element pairs a MassID from the
' Einheiten.Maß enum with a numeric EinheitenID. The collection keys elements by MassID, so each
' quantity has at most one entry. Both enum-valued properties go through EnumConverter, so the
' configuration file holds their numbers rather than their names. Get returns the section from a
' loaded Configuration and throws when the section is not declared.
Imports System.ComponentModel
Imports System.Configuration
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities

Namespace Configuration.UserUnitSettings
	Public Class UserUnitElement
		Inherits ConfigurationElement

		<ConfigurationProperty("massID")>
		<TypeConverter(GetType(EnumConverter(Of Einheiten.Maß)))>
		Public Property MassID As Einheiten.Maß
			Get
				Return CType(Me("massID"), Einheiten.Maß)
			End Get
			Set(value As Einheiten.Maß)
				Me("massID") = value
			End Set
		End Property

		<ConfigurationProperty("einheitenID")>
		Public Property EinheitenID As Short
			Get
				Return CType(Me("einheitenID"), Short)
			End Get
			Set(value As Short)
				Me("einheitenID") = value
			End Set
		End Property

	End Class

	<ConfigurationCollection(GetType(UserUnitElement), CollectionType:=ConfigurationElementCollectionType.AddRemoveClearMap)>
	Public Class UserUnitCollection
		Inherits ConfigurationElementCollection

		Default Public ReadOnly Property Item(ByVal massID As Short) As UserUnitElement
			Get
				' Scans a fresh list of all elements and returns Nothing when no element has this
				' MassID; SingleOrDefault would throw if more than one matched.
				Return AsList().SingleOrDefault(Function(u) u.MassID = massID)
			End Get
		End Property

		Public Sub Add(ByVal item As UserUnitElement)
			BaseAdd(item)
		End Sub
		Public Sub Remove(ByVal item As UserUnitElement)
			BaseRemove(item)
		End Sub
		Public Sub Clear()
			BaseClear()
		End Sub
		Public Function AsList() As List(Of UserUnitElement)
			Return Me.OfType(Of UserUnitElement)().ToList()
		End Function

		Protected Overrides Function CreateNewElement() As ConfigurationElement
			Return New UserUnitElement
		End Function

		Protected Overrides Function GetElementKey(element As ConfigurationElement) As Object
			' Keying by MassID means the collection holds one element per enum value.
			Return CType(element, UserUnitElement).MassID
		End Function

		Public Overrides ReadOnly Property CollectionType As ConfigurationElementCollectionType
			Get
				Return ConfigurationElementCollectionType.AddRemoveClearMap
			End Get
		End Property
	End Class


	Public Class UserUnitSettingsSection
		Inherits ConfigurationSection

		Private Const SectionName As String = "userUnitSettings"

		Public Shared Function [Get](ByVal config As System.Configuration.Configuration) As UserUnitSettingsSection
			Dim section As UserUnitSettingsSection = CType(config.GetSection(SectionName), UserUnitSettingsSection)
			If section Is Nothing Then
				Throw New ConfigurationErrorsException(String.Format("Die Section '{0}' wurde nicht definiert. Bitte prüfen Sie die Konfiguration.", SectionName))
			Else
				Return section
			End If
		End Function

		Public Sub New()
			' Writes the type as full name plus assembly name, the form in which a saved
			' configuration declares the section.
			Me.SectionInformation.Type = String.Format("{0}, {1}", Me.GetType.FullName, Me.GetType.Assembly.GetName.Name)
		End Sub

		''' <summary>
		''' The empty name with IsDefaultCollection places the unit entries directly inside the
		''' section element.
		''' </summary>
		<ConfigurationProperty("", IsDefaultCollection:=True)>
		Public Property Elements As UserUnitCollection
			Get
				Return CType(MyBase.Item(""), UserUnitCollection)
			End Get
			Set(ByVal value As UserUnitCollection)
				MyBase.Item("") = value
			End Set
		End Property

		''' <summary>
		''' Stored through EnumConverter as well, so the attribute holds the enum's number.
		''' </summary>
		<ConfigurationProperty("einheitensystem")>
		<TypeConverter(GetType(EnumConverter(Of Einheitensystem)))>
		Public Property Einheitensystem As Einheitensystem
			Get
				Return CType(Me("einheitensystem"), Einheitensystem)
			End Get
			Set(value As Einheitensystem)
				Me("einheitensystem") = value
			End Set
		End Property

	End Class
End Namespace
