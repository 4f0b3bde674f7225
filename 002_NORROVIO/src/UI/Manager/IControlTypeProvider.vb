' Supplies the Type objects for load controls and for accessory controls.
Namespace UI.Manager
Public Interface IControlTypeProvider
	Function GetLastControlTypes() As IEnumerable(Of Type)

	Function GetZubehoerControlTypes() As IEnumerable(Of Type)


End Interface
End Namespace
