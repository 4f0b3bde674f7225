' Helper routines for the motor-editing form that fit its tab pages and controls to the selected
' motor type. InitTabPages removes the pages that do not apply to _motorTyp and refreshes the
' charts on the pages that remain. For servo motors it first calls SetAuslegungTabPages, which
' adds or removes the four characteristic and derating pages depending on the rated-data design
' option. DisableControls locks the form's input controls. OnSizeChanged keeps the window at a
' fixed width-to-height ratio, guarded by the shared _changeIntern flag.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Extensions
Imports NORROVIO.ITypeConverterExtensions
Imports NORROVIO.Lib
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports Telerik.WinControls.UI
Imports Telerik.Windows.Documents.Spreadsheet.Fields
Imports Nova.Expressions
Imports NORROVIO.StringFormatHelper
Imports PELNOVAN.Tools

Namespace UI.Motor.EigeneMotoren
    Partial Public Class MotorBearbeiten
        Inherits NorrovioForm


#Region "Eigenschaften"

#End Region

#Region "Steuerelemente"

#End Region

#Region "Hilfsmethoden"
        ''' <summary>
        ''' When disablen is False nothing changes, so this method only locks controls and never
        ''' re-enables them. The search covers only pages currently in the collection, so pages
        ''' already removed by InitTabPages are not visited; the named controls below are disabled
        ''' separately.
        ''' </summary>
        Private Sub DisableControls(disablen As Boolean)
            If disablen Then
                For Each seite As TabPage In MotorenTabControl.TabPages
                    For Each wert As TechnischerWert In seite.FindAllControls(Of TechnischerWert)(False)
                        wert.WertTextBox.Enabled = False
                    Next

                    For Each wert As RadRadioButton In seite.FindAllControls(Of RadRadioButton)(False)
                        wert.Enabled = False
                    Next
                Next


                GewindeMotorMontageRadDropDownList.Enabled = False
                HerstellerTextBox.Enabled = False
                BaureiheTextBox.Enabled = False
                GrundtypTextBox.Enabled = False
                SpezialtypTextbox.Enabled = False
                SpeichernButton.Enabled = False
                SpannungstypSchrittmotorRadDropDownList.Enabled = False
                SpannungstypServomotorRadDropDownList.Enabled = False
            End If
        End Sub

        Private Sub InitTabPages()
            ' An unknown motor type raises an exception instead of leaving every page visible.
            Select Case _motorTyp
                Case Motortyp.Servomotor
                    MotorenTabControl.TabPages.Remove(NenndatenSchrittmotorTabPage)
                    MotorenTabControl.TabPages.Remove(StartStoppKennfeldSchrittmotorTabPage)
                    MotorenTabControl.TabPages.Remove(MaximalkennfeldSchrittmotorTabPage)

                    ' Runs before the chart refreshes, so the servo characteristic pages are first
                    ' added or removed to match the design option.
                    SetAuslegungTabPages()
                    RefreshNennkennfeldXyChart()
                    RefreshMaximalkennfeldServomotorXyChart()
                    RefreshTemperaturXyChart()
                    RefreshAufstellhoeheXyChart()
                    Exit Select
                Case Motortyp.Schrittmotor
                    ' Stepper motors have no rated-data design choice, so that option is disabled
                    ' and every servo-only page is removed, including the motor-kind page.
                    NenndatenauslegungRadRadioButton.Enabled = False
                    MotorenTabControl.TabPages.Remove(MotorartTabPage)
                    MotorenTabControl.TabPages.Remove(NenndatenServomotorTabPage)
                    MotorenTabControl.TabPages.Remove(NennkennfeldServomotorTabPage)
                    MotorenTabControl.TabPages.Remove(MaximalkennfeldServomotorTabPage)
                    MotorenTabControl.TabPages.Remove(TemperaturTabPage)
                    MotorenTabControl.TabPages.Remove(AufstellhoeheTabPage)
                    RefreshMaximalkennfeldSchrittmotorXyChart()
                    Exit Select
                Case Else
                    Throw New UnhandledEnumValueException(_motorTyp)
            End Select
        End Sub

        Private Sub SetAuslegungTabPages()
            If NenndatenauslegungRadRadioButton.IsChecked Then
                MotorenTabControl.TabPages.Remove(TemperaturTabPage)
                MotorenTabControl.TabPages.Remove(AufstellhoeheTabPage)
                MotorenTabControl.TabPages.Remove(NennkennfeldServomotorTabPage)
                MotorenTabControl.TabPages.Remove(MaximalkennfeldServomotorTabPage)
            Else
                ' Only the rated-characteristic page is tested; this method removes and re-adds
                ' the four pages together, so its absence stands for all four and prevents
                ' duplicate inserts when the option is toggled repeatedly.
                If Not MotorenTabControl.TabPages.Contains(NennkennfeldServomotorTabPage) Then
                    ' Positions count up from the rated-data page's TabIndex. For example, a
                    ' TabIndex of 2 places the four pages at positions 3, 4, 5 and 6, in this
                    ' order.
                    MotorenTabControl.TabPages.Insert(NenndatenServomotorTabPage.TabIndex + 1, NennkennfeldServomotorTabPage)
                    MotorenTabControl.TabPages.Insert(NenndatenServomotorTabPage.TabIndex + 2, MaximalkennfeldServomotorTabPage)
                    MotorenTabControl.TabPages.Insert(NenndatenServomotorTabPage.TabIndex + 3, TemperaturTabPage)
                    MotorenTabControl.TabPages.Insert(NenndatenServomotorTabPage.TabIndex + 4, AufstellhoeheTabPage)
                End If
            End If
        End Sub

        Private Enum PruefTyp
            GroesserGleich
            KleinerGleich
        End Enum

        Private Enum CheckDataImage
            Erfolgreich
            NichtErfolgreich
        End Enum

        Protected Overrides Sub OnSizeChanged(e As System.EventArgs)
            MyBase.OnSizeChanged(e)
            ' Setting Width raises SizeChanged again; _changeIntern marks that nested call so it
            ' skips the resize and the method does not recurse.
            If Not _changeIntern Then
                Using New BooleanTempValue(_changeIntern,
                                           Sub(c)
                                               _changeIntern = c
                                           End Sub,
                                           Nothing)
                    ' Width is 12/8.4 of the height. A height of 420 gives 420 / 8.4 * 12 = 600
                    ' pixels, and CType rounds the Double result to Integer.
                    Width = CType(Me.Size.Height / 8.4 * 12, Integer)
                End Using
            End If
        End Sub


#End Region

    End Class
End Namespace
