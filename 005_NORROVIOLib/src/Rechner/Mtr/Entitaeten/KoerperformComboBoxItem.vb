' Pairs a body-shape value with a language code and a sort position so that each can serve as one
' combo box entry; the constructor sets all three, and they remain writable afterwards.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace Rechner.Mtr.Entitaeten
	Public Class KoerperformComboBoxItem

		Public Sub New(koerperFormID As DriveControl.Rechner.Mtr.Enums.Koerperform, sprachCode As String, sortierung As Short)
			Me.KoerperFormID = koerperFormID
			Me.SprachCode = sprachCode
			Me.Sortierung = sortierung
		End Sub

		Public Property KoerperFormID As DriveControl.Rechner.Mtr.Enums.Koerperform
		Public Property SprachCode As String
		''' <summary>
		''' Ascending sort key for GetMtrComboBoxItems. Lower numbers appear first.
		''' </summary>
		Public Property Sortierung As Short

	End Class
End Namespace
