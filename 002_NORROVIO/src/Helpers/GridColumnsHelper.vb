' Builds lists of Tabellenspalte definitions for three column sets (Motor, Getriebe, Ritzel) and
' turns them into Telerik RadGridView columns. For each set the repository list is filtered three
' ways: by StandardAnzeige; by Ausblendbar, where each hideable entry also gets its
' FeldnameSprachtext and Ausgewählt from that set's configured name array; and as the effective
' list of fixed columns followed by the selected hideable ones. SetGridColumns creates one grid
' column per entry, with header text from GetHeaderText. The TechnischerWert helpers create value
' columns and can set or reset their unit to the one GetKalkEinheit returns for their Maß.
Imports NORROVIO.DriveControl
Imports PELNOVAN.Tools

Namespace Helpers
	Public Class GridColumnsHelper
		Public Shared Function GetStandardMotorspalten() As List(Of DriveControl.Entities.Tabellenspalte)
			' Filters on StandardAnzeige alone and leaves FeldnameSprachtext and Ausgewählt as the
			' repository delivered them.
			Return DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenMotor.Where(Function(col) col.StandardAnzeige).ToList
		End Function

		Public Shared Function GetAusblendbareMotorspalten() As List(Of DriveControl.Entities.Tabellenspalte)
			' Each hideable entry's Ausgewählt comes from whether its FeldnameDB appears in
			' AnzeigeMotorspalten, so the result reflects the current configuration.
			Dim spalten = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenMotor.Where(Function(s) s.Ausblendbar).ToList
			For Each spalte In spalten
				GridColumnsHelper.SetFeldnameSprachtextTabellenspalte(spalte, gApp.Environment.Config.AnzeigeMotorspalten)
			Next

			Return spalten
		End Function

		Public Shared Function GetEffektiveMotorSpalten() As List(Of DriveControl.Entities.Tabellenspalte)
			' Fixed columns come first, then selected hideable ones, each in repository order.
			' Example: A fixed, B hideable and configured, C fixed, D hideable and not configured
			' gives A, C, B.
			Dim effectiveColumns = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenMotor.Where(Function(s) Not s.Ausblendbar).ToList
			' Ausgewählt has already been set from the config inside GetAusblendbareMotorspalten
			' before this filter reads it.
			Dim ausblendbareColumns = GridColumnsHelper.GetAusblendbareMotorspalten.Where(Function(s) s.Ausgewählt)
			Return effectiveColumns.Concat(ausblendbareColumns).ToList
		End Function

		Public Shared Function GetStandardGetriebespalten() As List(Of DriveControl.Entities.Tabellenspalte)
			Return DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenGetriebe.Where(Function(col) col.StandardAnzeige).ToList
		End Function

		Public Shared Function GetAusblendbareGetriebespalten() As List(Of DriveControl.Entities.Tabellenspalte)
			Dim spalten = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenGetriebe.Where(Function(s) s.Ausblendbar).ToList
			For Each spalte In spalten
				GridColumnsHelper.SetFeldnameSprachtextTabellenspalte(spalte, gApp.Environment.Config.AnzeigeGetriebespalten)
			Next

			Return spalten
		End Function

		Public Shared Function GetEffektiveGetriebeSpalten() As List(Of DriveControl.Entities.Tabellenspalte)
			' Same composition as the Motor variant, using the Getriebe list and
			' AnzeigeGetriebespalten.
			Dim effectiveColumns = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenGetriebe.Where(Function(s) Not s.Ausblendbar).ToList
			Dim ausblendbareColumns = GridColumnsHelper.GetAusblendbareGetriebespalten.Where(Function(s) s.Ausgewählt)
			Return effectiveColumns.Concat(ausblendbareColumns).ToList
		End Function

		Public Shared Function GetStandardRitzelspalten() As List(Of DriveControl.Entities.Tabellenspalte)
			Return DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenRitzel.Where(Function(col) col.StandardAnzeige).ToList
		End Function

		Public Shared Function GetAusblendbareRitzelspalten() As List(Of DriveControl.Entities.Tabellenspalte)
			Dim spalten = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenRitzel.Where(Function(s) s.Ausblendbar).ToList
			For Each spalte In spalten
				GridColumnsHelper.SetFeldnameSprachtextTabellenspalte(spalte, gApp.Environment.Config.AnzeigeRitzelspalten)
			Next

			Return spalten
		End Function

		Public Shared Function GetEffektiveRitzelSpalten() As List(Of DriveControl.Entities.Tabellenspalte)
			' Same composition as the Motor variant, using the Ritzel list and
			' AnzeigeRitzelspalten.
			Dim effectiveColumns = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenRitzel.Where(Function(s) Not s.Ausblendbar).ToList
			Dim ausblendbareColumns = GridColumnsHelper.GetAusblendbareRitzelspalten.Where(Function(s) s.Ausgewählt)
			Return effectiveColumns.Concat(ausblendbareColumns).ToList
		End Function

		Public Shared Sub ResetTechnischerWertColumnsAufKalkEinheit(grid As Telerik.WinControls.UI.RadGridView)
			' Columns of any other type are left unchanged; only TechnischerWertColumn instances
			' get their EinheitenID overwritten from their own MassID.
			For Each col In grid.Columns
				Dim twCol = TryCast(col, UI.Grid.TechnischerWert.TechnischerWertColumn)
				If twCol IsNot Nothing Then
					twCol.EinheitenID = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(twCol.MassID).EinheitenID
				End If
			Next
		End Sub

		Public Shared Function GetGridTechnischerWertColumn(fieldName As String, headerText As String, width As Integer, massID As DriveControl.Einheiten.Maß) As UI.Grid.TechnischerWert.TechnischerWertColumn
			' Passes False, so EinheitenID keeps whatever value the new column starts with.
			Return GetGridTechnischerWertColumn(fieldName, headerText, width, massID, False)
		End Function

		Public Shared Function GetGridTechnischerWertColumn(fieldName As String, headerText As String, width As Integer, massID As DriveControl.Einheiten.Maß, mitKalkEinheit As Boolean) As UI.Grid.TechnischerWert.TechnischerWertColumn
			Dim col = New UI.Grid.TechnischerWert.TechnischerWertColumn(fieldName)
			col.HeaderText = headerText
			col.Width = width
			col.MassID = massID
			' Only with the flag is the unit looked up; the lookup needs the MassID assigned just
			' above.
			If mitKalkEinheit Then
				col.EinheitenID = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(massID).EinheitenID
			End If
			Return col
		End Function

		Public Shared Function GetGridTextBoxColumn(fieldName As String, headerText As String, width As Integer) As Telerik.WinControls.UI.GridViewTextBoxColumn
			Dim col = New Telerik.WinControls.UI.GridViewTextBoxColumn(fieldName)
			col.HeaderText = headerText
			col.Width = width
			Return col
		End Function

		Public Shared Sub SetGridColumns(grid As Telerik.WinControls.UI.RadGridView, spalten As List(Of DriveControl.Entities.Tabellenspalte))
			For Each spalte In spalten
				Dim col As Telerik.WinControls.UI.GridViewDataColumn
				' Any Typ outside these four throws UnhandledEnumValueException, which ends the
				' loop with the earlier columns already added to the grid.
				Select Case spalte.Typ
					Case Entities.TabellenspaltenTyp.TextBoxColumn
						col = New Telerik.WinControls.UI.GridViewTextBoxColumn
					Case Entities.TabellenspaltenTyp.CheckBoxColumn
						col = New Telerik.WinControls.UI.GridViewCheckBoxColumn
					Case Entities.TabellenspaltenTyp.NumericColumn
						col = New Telerik.WinControls.UI.GridViewDecimalColumn() With {.ShowUpDownButtons = False}
					Case Entities.TabellenspaltenTyp.ProgressBarColumn
						col = New UI.Grid.ProgressBar.ProgressBarColumn
					Case Else
						Throw New UnhandledEnumValueException(spalte.Typ)
				End Select

				' FieldName and Name share FeldnameEntity, so a column can be found by name with
				' the same string used for binding.
				col.FieldName = spalte.FeldnameEntity
				col.Name = spalte.FeldnameEntity
				col.HeaderText = GridColumnsHelper.GetHeaderText(spalte)
				' Fix truncates toward zero before CInt, so a width of 120.7 becomes 120 instead
				' of being rounded to 121.
				col.Width = CInt(Fix(spalte.Breite))
				grid.Columns.Add(col)

			Next
		End Sub

		Public Shared Function GetHeaderText(spalte As DriveControl.Entities.Tabellenspalte) As String
			Dim sp = gApp.Language.Text(spalte.SpcCaption) 'Text für die Spaltenbeschriftung kommt aus der Spc-Datei

			' Example: language text "Last", TechnCaption "max" and unit "kW" give "Last max
			' [kW]"; an empty TechnCaption adds nothing.
			If Not String.IsNullOrEmpty(spalte.TechnCaption) Then
				sp = String.Format("{0} {1}", sp, spalte.TechnCaption)
			End If

			' The unit suffix uses the entry's own EinheitenID, not the Kalk unit, and is skipped
			' when MassID is Undefiniert.
			If spalte.MassID <> DriveControl.Einheiten.Maß.Undefiniert Then
				Dim einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(spalte.MassID, spalte.EinheitenID)
				sp = String.Format("{0} [{1}]", sp, einheit.Einheit)
			End If

			Return sp
		End Function

		Private Shared Sub SetFeldnameSprachtextTabellenspalte(spalte As DriveControl.Entities.Tabellenspalte, anzeigeSpalten() As String)
			Dim sprachtext = gApp.Language.Text(spalte.SpcCaption) 'Text für die Spaltenbeschriftung kommt aus der Spc-Datei
			' A missing or empty language text falls back to FeldnameDB, so the hide/show list
			' still shows a label.
			If String.IsNullOrEmpty(sprachtext) Then
				spalte.FeldnameSprachtext = spalte.FeldnameDB
			Else
				spalte.FeldnameSprachtext = sprachtext
			End If

			' Matching is an exact, case-sensitive string comparison of FeldnameDB against the
			' configured names.
			spalte.Ausgewählt = anzeigeSpalten.Contains(spalte.FeldnameDB)
		End Sub

	End Class
End Namespace
