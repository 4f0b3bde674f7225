Imports NORROVIO.DriveControl.Einheiten
Imports System.Math
Imports NORROVIO.DriveControl.Repositories

Namespace Rechner
''' <summary>
''' Has only shared members; the private constructor prevents instances. Inputs and outputs use the
''' calculation units for Drehzahl and Winkelbeschleunigung, while the formulas work in rpm and
''' rad/s².
''' </summary>
Public Class WinkelbeschleunigungUmrechner

	Private Sub New()
	End Sub

	''' <summary>
	''' Berechnet für eine gegebene Kreisfrequenz, Drehzahl und Bewegungszeit die zugehörige Winkelbeschleunigung.
	''' </summary>
	''' <param name="winkelgeschwindigkeitInKalkulationseinheit">Winkelgeschwindigkeit in Kalkulationseinheit. Umrechnung über Einheiten.Winkelgeschwindigkeitseinheit.</param>
	''' <param name="zeitSekunden">Bewegungszeit des Radsystems bis zu diesem Zustand in s.</param>
	''' <returns>Winkelbeschleunigung.</returns>
	Public Shared Function BerechneBeschleunigung(winkelgeschwindigkeitInKalkulationseinheit As Double, zeitSekunden As Double) As Double
		Dim winkelgeschwindigkeitsEinheit As DriveControl.Entities.Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(Maß.Drehzahl)
		Dim winkelbeschleunigungsEinheit As DriveControl.Entities.Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(Maß.Winkelbeschleunigung)

		' The speed is converted from its calculation unit to rpm before the formula, and the
		' rad/s² result is converted back to the acceleration calculation unit. Zero time gives
		' Infinity or NaN rather than an exception.
		Dim bogenmassProSekundeQuadrat As Double = BerechneWinkelbeschleunigungBogenmassProSekundeQuadrat(Einheitensystem.Instance.Umrechnen(winkelgeschwindigkeitInKalkulationseinheit, winkelgeschwindigkeitsEinheit, Einheitensystem.Instance.DrehzahlUproMin), zeitSekunden)

		Return Einheitensystem.Instance.Umrechnen(bogenmassProSekundeQuadrat, Einheitensystem.Instance.BogenmassProSekundeQuadrat, winkelbeschleunigungsEinheit)
	End Function

	''' <summary>
	''' Berechnet für eine gegebene Kreisfrequenz, Drehzahl und Winkelbeschleunigung die zugehörige Bewegungszeit. Es wird immer davon ausgegangen, 
	''' dass die Beschleunigungsdauer positiv ist.
	''' </summary>
	''' <param name="winkelgeschwindigkeitInKalkulationseinheit">Winkelgeschwindigkeit in Kalkulationseinheit. Umrechnung über Einheiten.Winkelgeschwindigkeitseinheit.</param>
	''' <param name="winkelbeschleunigungInKalkulationseinheit">Winkelbeschleunigung in Kalkulationseinheit. Umrechnung über Einheiten.Winkelbeschleunigungseinheit.</param>
	''' <returns>Beschleunigungsdauer in s.</returns>
	Public Shared Function BerechneBeschleunigungsDauer(winkelgeschwindigkeitInKalkulationseinheit As Double, winkelbeschleunigungInKalkulationseinheit As Double) As Double
		Dim winkelgeschwindigkeitsEinheit As DriveControl.Entities.Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(Maß.Drehzahl)
		Dim winkelbeschleunigungsEinheit As DriveControl.Entities.Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(Maß.Winkelbeschleunigung)

		Dim winkelgeschwindigkeitUmdrehungenProMinute As Double = Einheitensystem.Instance.Umrechnen(winkelgeschwindigkeitInKalkulationseinheit, winkelgeschwindigkeitsEinheit, Einheitensystem.Instance.DrehzahlUproMin)
		Dim winkelbeschleunigungBogenmassProSekundeQuadrat As Double = Einheitensystem.Instance.Umrechnen(winkelbeschleunigungInKalkulationseinheit, winkelbeschleunigungsEinheit, Einheitensystem.Instance.BogenmassProSekundeQuadrat)

		' Zero acceleration gives Infinity, or NaN when the speed is also 0.
		Return BerechneZeitSekunden(winkelgeschwindigkeitUmdrehungenProMinute, winkelbeschleunigungBogenmassProSekundeQuadrat)
	End Function

	''' <summary>
	''' Berechnet für eine gegebene Kreisfrequenz, Drehzahl und Bewegungszeit die Winkelbeschleunigung in bogenmaß/sekunde^2.
	''' Formeln: Winkelgeschwindigkeit = 2*PI * Winkelgeschwindigkeitin Umdrehungen/Minute/60/Zeit in Sekunden und Winkelgeschwindigkeitin Umdrehungen/Minute/60
	''' Winkelfrequenz (2*PI * Winkelgeschwindigkeitin Umdrehungen/Minute/60) = Winkelgeschwindigkeit (rad/s) * Zeit (s)
	''' => Winkelgeschwindigkeit = 2*PI * Winkelgeschwindigkeitin Umdrehungen/Minute/60/Zeit in Sekunden
	''' </summary>
	''' <param name="winkelgeschwindigkeitUmdrehungenProMinute">Winkelgeschwindigkeit in Umdrehungen/Minute.</param>
	''' <param name="zeitSekunden">Bewegungszeit des Radsystems bis zu diesem Zustand in s.</param>
	''' <returns>Winkelbeschleunigung in bogenmaß/sekunde^2.</returns>
	Private Shared Function BerechneWinkelbeschleunigungBogenmassProSekundeQuadrat(ByVal winkelgeschwindigkeitUmdrehungenProMinute As Double, ByVal zeitSekunden As Double) As Double
		' ω = 2π·n/60 in rad/s, divided by the time. 600 rpm reached in 2 s gives about 31.42
		' rad/s².
		Return 2 * PI * winkelgeschwindigkeitUmdrehungenProMinute / (60 * zeitSekunden)
	End Function

	''' <summary>
	''' Berechnet für eine gegebene Kreisfrequenz, Drehzahl und Winkelbeschleunigung die zugehörige Bewegungszeit. Es wird immer davon ausgegangen, 
	''' dass die Beschleunigungsdauer positiv ist.
	''' </summary>
	''' <param name="winkelgeschwindigkeitUmdrehungenProMinute">Winkelgeschwindigkeit in Umdrehungen/Minute</param>
	''' <param name="winkelbeschleunigungBogenmassProSekundeQuadrat">Winkelbeschleunigung in bogenmaß/sekunde^2.</param>
	''' <returns>Beschleunigungsdauer in s.</returns>
	Private Shared Function BerechneZeitSekunden(ByVal winkelgeschwindigkeitUmdrehungenProMinute As Double, ByVal winkelbeschleunigungBogenmassProSekundeQuadrat As Double) As Double
		' Abs keeps the duration non-negative even when speed and acceleration have opposite
		' signs. 600 rpm at 31.42 rad/s² gives 2 s.
		Return Abs(2 * PI * winkelgeschwindigkeitUmdrehungenProMinute / (60 * winkelbeschleunigungBogenmassProSekundeQuadrat))
	End Function

End Class
End Namespace
