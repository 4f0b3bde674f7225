' Extends a Regelstrecke with a list of Ergebnis items and names the V4_2 RegelstreckenTest as the
' type this version upgrades from.
Option Explicit On
Option Strict On
Option Infer Off

Namespace V4_3.RegelstreckenTest
	''' <summary>
	''' Beinhaltet Reglerkalkulationsergebnisse für eine Regelstrecke.
	''' </summary>
	Public Class RegelstreckenTest
		Inherits Regelstrecke.Regelstrecke

		''' <summary>
		''' Declared without an access modifier, which Visual Basic treats as Public for a class
		''' property.
		''' </summary>
		Property Ergebnisse As List(Of Ergebnis)

		''' <inheritdoc/>
		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(NORROVIO.Serialization.V4_2.RegelstreckenTest.RegelstreckenTest)
		End Function

	End Class
End Namespace
