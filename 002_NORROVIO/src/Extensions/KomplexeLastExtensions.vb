Imports NORROVIO.Load
Imports System.Runtime.CompilerServices
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast

Namespace Extensions
	Friend Module KomplexeLastExtensions

		''' <summary>
		''' Erstellt als tiefe Kopie ein neues Objekt dieses Typs mit den gleichen Eigenschaften.
		''' </summary>
		<Extension()>
		Public Function Clone(ByVal komplexeLast As KomplexeLastFall) As KomplexeLastFall
			' Converting to the serialization form and back yields the deep copy.
			Dim komplexeLastDriveControl = Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(komplexeLast, komplexeLast.NORROVIOApps).ToDriveControl(komplexeLast.NORROVIOApps)
			' NORROVIOApps is then set from the source, so the copy shares the original's NORROVIOApps
			' instance.
			komplexeLastDriveControl.NORROVIOApps = komplexeLast.NORROVIOApps
			Return komplexeLastDriveControl
		End Function

	End Module
End Namespace
