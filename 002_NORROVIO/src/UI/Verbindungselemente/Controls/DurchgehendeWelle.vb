' A user control that shows two technical value fields and exposes their KalkWert as J and C. The
' calculate button opens the mass-inertia calculator as a modal dialog, seeded with the stored
' Gesamtsystem. On OK, the edited system is stored back and its Entity.Traegheit becomes J.
Imports NORROVIO.DriveControl
Imports NORROVIO.Lib.Gss
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.UI.Common

Namespace UI.Verbindungselemente.Controls

Public Class DurchgehendeWelle
	Inherits NorrovioControl

	Public Sub New()
		InitializeComponent()
	End Sub

	Public Property J As Double
		Get
			Return J_TechnischerWert.KalkWert
		End Get
		Set(value As Double)
			J_TechnischerWert.KalkWert = value
		End Set
	End Property

	Public Property C As Double
		Get
			Return C_TechnischerWert.KalkWert
		End Get
		Set(value As Double)
			C_TechnischerWert.KalkWert = value
		End Set
	End Property

	Public Property MassenTraegheitGesamtsystem As Gesamtsystem

	Private Sub BerechneJButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechneJButton.Click
		Cursor.Current = Cursors.WaitCursor

		Using CalcForm As New Rechner.MassentraegheitsRechner(False, True)
			CalcForm.GesamtSystem = MassenTraegheitGesamtsystem

			If CalcForm.ShowDialog(Me) = DialogResult.OK Then
				Cursor.Current = Cursors.WaitCursor

				' Werte zurückhohlen
				MassenTraegheitGesamtsystem = CalcForm.GesamtSystem
				J = MassenTraegheitGesamtsystem.Entity.Traegheit

			End If
		End Using
	End Sub
End Class
End Namespace
