' Builds a form that compares the results of two Regelstrecken side by side. Each IRegelstrecke is
' wrapped as an Auslegung snapshot that holds its title, Guid, gearbox key and converted results,
' and the snapshots feed two drop-down lists. Choosing an entry in the first list loads its
' results and then rebuilds the second list without that entry, so the same Regelstrecke is never
' compared with itself. The _changeIntern flag keeps the selection handlers quiet while a list's
' data source is being replaced. The two result grids scroll together.
Imports NORROVIO.Calc.Ergebnisse
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports Nova.WinForms.TelerikExt.Extensions
Imports Telerik.WinControls.UI

Namespace UI.Utilities
Public Class Regelstreckenvergleich
  Inherits NorrovioForm


  ''' <summary>
  ''' Snapshot used as a drop-down item; its Guid identifies the entry and is matched against
  ''' SelectedValue.
  ''' </summary>
  Private Class Auslegung
    Public Sub New(titel As String, guid As Guid, getriebeProduktschlüssel As String, ergebnisse As IEnumerable(Of KalkulationsErgebnis))
      Me.Titel = titel
      Me.GUID = guid
      Me.GetriebeProduktschlüssel = getriebeProduktschlüssel
      ' The results are copied into a list once here, so later reads do not go back to the
      ' Regelstrecke.
      Me.Ergebnisse = ergebnisse.ToList()
    End Sub

    Public Property Titel As String
    Public Property GUID As Guid
    Public Property GetriebeProduktschlüssel As String
    Public Property Ergebnisse As List(Of KalkulationsErgebnis)

    Public Shared Function FromRegelstrecke(regelstrecke As IRegelstrecke) As Auslegung
      Dim titel = regelstrecke.Titel
      Dim guid = regelstrecke.Guid
      ' The null-conditional leaves the key Nothing when no gearbox is set; ReadDataErgebnisse
      ' then shows the translated placeholder instead.
      Dim getriebeProduktschlüssel = regelstrecke.Getriebe?.Produktschluessel
      Dim ergebnisse = regelstrecke.Calc.Ergebnisse.Werte.GetAll().Select(Function(ergebnis) ergebnis.ToDriveControl())
      Return New Auslegung(titel, guid, getriebeProduktschlüssel, ergebnisse)
    End Function

  End Class

  ''' <summary>
  ''' While True, both SelectedValueChanged handlers return at once, so a data-source reset does not
  ''' load results.
  ''' </summary>
  Private _changeIntern As Boolean
  Private _keinGetriebeGewähltSprachtext As String

  Private ReadOnly _aktiveRegelstreckeControl As IRegelstrecke
  Private ReadOnly _regelstreckenControls As List(Of IRegelstrecke)


  Public Sub New(aktiveRegelstrecke As IRegelstrecke, regelstreckenControls As List(Of IRegelstrecke))
    InitializeComponent()

    _aktiveRegelstreckeControl = aktiveRegelstrecke
    _regelstreckenControls = regelstreckenControls
  End Sub

  Private Sub Auslegung1DropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles Auslegung1DropDown.SelectedValueChanged
    If _changeIntern Then Return

    Cursor.Current = Cursors.WaitCursor

    ReadDataErgebnisse(Auslegung1DropDown, Regelstreckenergebnisse1, Auslegung1GetriebeLabel)

    SetDropDown2DataSource()
  End Sub

  Private Sub Auslegung2DropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles Auslegung2DropDown.SelectedValueChanged
    If _changeIntern Then Return

    Cursor.Current = Cursors.WaitCursor

    ReadDataErgebnisse(Auslegung2DropDown, Regelstreckenergebnisse2, Auslegung2GetriebeLabel)
  End Sub


  Private Sub Regelstreckenergebnisse1_ScrollValueChanged(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles Regelstreckenergebnisse1.ScrollValueChanged
    Regelstreckenergebnisse2.ScrollValue = e.NewValue
  End Sub

  Private Sub Regelstreckenergebnisse2_ScrollValueChanged(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles Regelstreckenergebnisse2.ScrollValueChanged
    Regelstreckenergebnisse1.ScrollValue = e.NewValue
  End Sub


  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
    Cursor.Current = Cursors.WaitCursor

    SetTranslations()

    SetDropDownsDataSource()
    ' Setting the active Guid raises the first list's handler, which loads its results and
    ' rebuilds the second list; that in turn fills the second grid.
    Auslegung1DropDown.SelectedValue = _aktiveRegelstreckeControl.Guid
  End Sub

  Private Sub SetDropDownsDataSource()
    SetDropDown1DataSource()
    SetDropDown2DataSource()
  End Sub

  Private Sub SetDropDown1DataSource()
    ' The previous flag value is restored rather than False, so a call made while already guarded
    ' stays guarded.
    Dim changeIntern = _changeIntern
    Dim auslegungsEntities = GetAuslegungsEntities()
    _changeIntern = True
    Try
      Auslegung1DropDown.SetDataSourceAndResetSelectedValue(auslegungsEntities)
    Finally
      _changeIntern = changeIntern
    End Try
  End Sub

  Private Sub SetDropDown2DataSource()
    Dim changeIntern = _changeIntern
    Dim oldSelectedValue = Auslegung2DropDown.SelectedValue
    ' Example: with A, B and C and A chosen in list 1, list 2 offers only B and C.
    Dim auslegungsEntities = GetAuslegungsEntities().Where(Function(a) a.GUID <> CType(Auslegung1DropDown.SelectedValue, Guid)).ToList()
    _changeIntern = True
    Try
      Auslegung2DropDown.SetDataSourceAndResetSelectedValue(auslegungsEntities)
    Finally
      _changeIntern = changeIntern
    End Try

    ' Example: if B was selected before, it is kept. If A was selected before, it is no longer
    ' offered, so the first remaining entry (B) is chosen. First() needs at least one remaining
    ' entry, which means at least two Regelstrecken. These assignments run after the flag is
    ' restored, so they reach the second list's handler.
    If oldSelectedValue IsNot Nothing AndAlso auslegungsEntities.Select(Function(a) a.GUID).Contains(CType(oldSelectedValue, Guid)) Then
      Auslegung2DropDown.SelectedValue = oldSelectedValue
    Else
      Auslegung2DropDown.SelectedValue = auslegungsEntities.First().GUID
    End If
  End Sub

  ''' <summary>
  ''' Fills one side of the comparison from the item currently selected in the given list.
  ''' </summary>
  Private Sub ReadDataErgebnisse(dropDown As RadDropDownList, ergebnisse As UI.Controls.Ergebnisse, getriebeLabel As RadLabel)
    Dim auslegung = DirectCast(dropDown.SelectedItem.DataBoundItem, Auslegung)
    If String.IsNullOrEmpty(auslegung.GetriebeProduktschlüssel) Then
      ' Parentheses mark the placeholder text so it is not mistaken for a gearbox key.
      getriebeLabel.Text = String.Format("({0})", _keinGetriebeGewähltSprachtext)
    Else
      getriebeLabel.Text = auslegung.GetriebeProduktschlüssel
    End If

    ergebnisse.Ergebnisse = auslegung.Ergebnisse
  End Sub

  ''' <summary>
  ''' Builds fresh snapshots on each call, so each rebuild of a list reflects the current results.
  ''' </summary>
  Private Function GetAuslegungsEntities() As List(Of Auslegung)
    Return _regelstreckenControls.Select(Function(r) Auslegung.FromRegelstrecke(r)).ToList()
  End Function


  Private Sub SetTranslations()
    Text = gApp.Language.Text("NORROVIO_Regelstreckenvergleich")
    _keinGetriebeGewähltSprachtext = gApp.Language.Text("Regelstreckenvergleich_KeinGetriebe")

    Dim auslegung = gApp.Language.Text("Regelstrecke_Auslegung")
    Auslegung1Label.Text = String.Format("{0} 1", auslegung)
    Auslegung2Label.Text = String.Format("{0} 2", auslegung)

    ' Shows the placeholder until a selection loads a real gearbox key.
    Auslegung1GetriebeLabel.Text = _keinGetriebeGewähltSprachtext
    Auslegung2GetriebeLabel.Text = _keinGetriebeGewähltSprachtext

    SchliessenButton.Text = gApp.Language.Text("norrovio_cmdSchliessen")
  End Sub

End Class
End Namespace
