' Reads the data behind a load control from its last calculation. The untyped overload returns the
' ApplikationsdatenInput object, and the generic one converts it to the control's entity type.
' GetNorrovioApps returns the result's NORROVIOApps.
Imports System.Runtime.CompilerServices
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Last.Controls
Imports PELNOVAN.Tools.Extensions

Namespace Extensions
	Public Module LastControlExtensions

		<Extension>
		Public Function GetDriveControlEntity(lastControl As ILastControl) As Object
			lastControl.Check4ArgumentNull(NameOf(lastControl))
			' Without a last calculation this returns Nothing. Unlike in GetNorrovioApps,
			' LastBerechnungsErgebnis itself is not null-checked here.
			Return _
				lastControl.LetzteKalkulation?.LastBerechnungsErgebnis.BasicAppLast.ApplikationsdatenInput
		End Function

		<Extension>
		Public Function GetDriveControlEntity(Of TDriveControlEntity As New)(
			lastControl As ILastControl(Of TDriveControlEntity)
		) As TDriveControlEntity
			' The generic overload reuses the untyped lookup and only adds the conversion to
			' TDriveControlEntity.
			Return CType(DirectCast(lastControl, ILastControl).GetDriveControlEntity(), TDriveControlEntity)
		End Function

		<Extension>
		Public Function GetNorrovioApps(lastControl As ILastControl) As NORROVIOApps
			lastControl.Check4ArgumentNull(NameOf(lastControl))
			Return _
				lastControl.LetzteKalkulation?.LastBerechnungsErgebnis?.NorrovioApps
		End Function

	End Module
End Namespace
