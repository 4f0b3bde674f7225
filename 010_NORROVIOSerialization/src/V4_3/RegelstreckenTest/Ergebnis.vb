Option Explicit On
Option Strict On
Option Infer Off

Namespace V4_3.RegelstreckenTest
	''' <summary>
	''' Beinhaltet Ergebnisse von durchfuehrten Testszenarien fuer eine Regelstrecke.
	''' </summary>
	Public Class Ergebnis
	    Inherits Regelstrecke.TechnischerWert

		''' <summary>
		''' Die Gruppe der Ergebnisitems.
		''' </summary>
		Public Property Gruppe As String

	    ''' <summary>
	    ''' Der Name des Ergebnisitems
	    ''' </summary>
	    ''' <value>
	    ''' Gueltige Plausibilitaetsregelkey.
	    ''' </value>
	    Public Property Name As String

	    ''' <summary>
	    ''' Erzeugt ein neues Ergebnisitem einer Regelstrecke.
	    ''' </summary>
	    ''' <param name="source">Kalkulationsergebnis aus DriveControl.</param>
	    ''' <returns>Neue Instanz ErgebnisItem, gefüllt mit den Daten aus <example>source</example>.</returns>
	    Public Shared Function FromDriveControl(source As DriveControl.Entities.KalkulationsErgebnis) As Ergebnis
	        Dim ergebnisItem As Ergebnis = New Ergebnis()
	        ' The base values are filled first, and Gruppe and Name then come from the result's
	        ' key.
	        ergebnisItem.FillFromDriveControl(source)

			' Gruppe is stored as the enum member's name, so renaming a
			' KalkulationsErgebnisItemGruppe member breaks loading files that were already saved.
			ergebnisItem.Gruppe = source.Key.Gruppe.ToString()
	        ergebnisItem.Name = source.Key.Name

	        Return ergebnisItem
	    End Function

	    ''' <summary>
	    ''' Schreibt die Werte eines Ergebnisses in ein neues Kalkulationsergebnis.
	    ''' </summary>
	    ''' <returns>
	    ''' Neue Instanz <see cref="DriveControl.Entities.KalkulationsErgebnis"/>.
	    ''' </returns>
		Public Function ToDriveControl() As DriveControl.Entities.KalkulationsErgebnis
			' Enum.Parse is case sensitive, throws ArgumentException on an unknown name and
			' ArgumentNullException when Gruppe is Nothing.
			Dim ergebnisGruppe As DriveControl.Entities.KalkulationsErgebnisItemGruppe = CType([Enum].Parse(GetType(DriveControl.Entities.KalkulationsErgebnisItemGruppe), Me.Gruppe), DriveControl.Entities.KalkulationsErgebnisItemGruppe)
			' The unit is not stored in the file and is looked up again from the group and the
			' name.
			Dim maß As DriveControl.Einheiten.Maß = DriveControl.Einheiten.Einheitensystem.Instance.GetMaß(ergebnisGruppe, Me.Name)

			' Only Wert, the unit, the group and the name are restored, and the other arguments
			' get 0, Nothing or empty text.
			Return New DriveControl.Entities.KalkulationsErgebnis(
		    Me.Wert, 0, Nothing, Nothing, Nothing, maß, ergebnisGruppe, Me.Name, 0, "")
	    End Function

	    ''' <inheritdoc/>
	    Public Overrides Function GetPreviousEntityType() As Type
			' This pairs the class with the 4.2 Ergebnis for upgrades from older files.
			Return GetType(NORROVIO.Serialization.V4_2.RegelstreckenTest.Ergebnis)
		End Function
    End Class
End Namespace
