Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports NORROVIO.Lib.Collections
Imports PELNOVAN.Tools.Extensions
Imports System.ComponentModel

Namespace Extensions
	Public Module ComponentExtensions

		''' <summary>
		''' Reflected field lists are cached per type. Each type is filled once, and the cache
		''' allows concurrent access.
		''' </summary>
		Private ReadOnly ControlFields As _
			New ConcurrentDictionary(Of Type, IReadOnlyCollection(Of FieldInfo))

		''' <summary>
		''' Erweitert die Logik bei <see href="Dispose(Boolean)"></see> um reflexives Markieren von Control-Informationen
		''' </summary>
		''' <typeparam name="T">
		''' Die Implementierung des <see cref="Component"></see>s. (Klasse, welche das <see cref="Component"></see> implementiert.)</typeparam>
		''' <param name="component">Das Objekt, dessen Disposal wir erweitern wollen.</param>
		''' <param name="disposing">Gibt an, ob explizit disposed wird.</param>
		''' <param name="baseDispose">Die Dispose-Methode des Basis-Objekts.</param>
		<Extension()>
		Public Sub Dispose(Of T As Component)(component As T, disposing As Boolean, baseDispose As Action(Of Boolean), ParamArray additionalObjects() As IDisposable)
			' The base Dispose runs first in both cases. Only an explicit dispose also collects
			' the controls.
			If Not disposing Then
				baseDispose.Invoke(disposing)

			Else
				baseDispose.Invoke(disposing)
				' Leaving the Using block disposes the collection that holds the parentless
				' controls plus additionalObjects.
				Using controls = GetUndisposedControls(component)
					For Each d In additionalObjects
						controls.Add(d)
					Next
				End Using
			End If
		End Sub

		Private Function GetUndisposedControls(Of T)(obj As T) As DisposableCollection
			' The cache is keyed by the generic type T, not by the runtime type of obj.
			Dim fields = ControlFields.GetOrAdd(GetType(T), AddressOf GetControlFields)
			Dim fieldValues = fields.Select(Function(f) f.GetValue(obj))
			' A control with a parent is disposed by that parent, so only unparented, undisposed
			' controls are collected.
			Dim controls = fieldValues.OfType(Of Control)().Where(Function(c) Not c.IsDisposed AndAlso c.Parent Is Nothing)
			Return New DisposableCollection(controls)
		End Function

		Private Function GetControlFields(ByVal type As Type) As FieldInfo()
			' IsSubclassOf excludes fields declared exactly as Control, so only derived control
			' types are found.
			Return type.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(f) f.FieldType.IsSubclassOf(GetType(Control))).ToArray()
		End Function

	End Module
End Namespace
