Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Nova.DBObject
Imports Nova.Utility
Imports Nova.WinForms.TelerikExt.Controls
Imports Nova.WinForms.TelerikExt.DbObjectPropertyGridEditing
Imports Nova.WinForms.TelerikExt.Extensions
Imports Nova.WinForms.TelerikExt.RadGridLocalizationProviders
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization

Namespace TelerikExt

    ''' <summary>
    ''' The record editor works on a database of the Jet engine stand-in (registered in the test
    ''' config), holding three articles; it opens on the second one.
    ''' </summary>
    Public Class TelerikExtTests
        Implements IDisposable

        Private ReadOnly _datei As String = Path.Combine(Path.GetTempPath(), "TelerikExt-" & Guid.NewGuid().ToString("N") & ".db")
        Private ReadOnly _factory As DataFactory

        <DBMapping("Artikel", "ArtikelID")>
        Private NotInheritable Class Artikel
            Inherits Global.Nova.DBObject.DBObject

            Public Sub New(args As DBObjectArgs)
                MyBase.New(args)
            End Sub
        End Class

        Public Sub New()
            Dim sqlite As New DataFactory("Provider=Mono.Data.Sqlite;Data Source=" & _datei)
            sqlite.Connection.Open()
            sqlite.Executer("CREATE TABLE Artikel (ArtikelID INTEGER PRIMARY KEY AUTOINCREMENT, Bezeichnung NVARCHAR(50) NOT NULL, Preis DOUBLE)").NonQuery()
            sqlite.Executer("INSERT INTO Artikel (Bezeichnung, Preis) VALUES ('Schraube', 0.12), ('Mutter', 0.05), ('Scheibe', 0.02)").NonQuery()
            sqlite.Connection.Close()
            _factory = New DataFactory("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _datei)
            _factory.Connection.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _factory.Connection.Close()
            File.Delete(_datei)
        End Sub

        Private Function OpenEditor() As DBObjectPropertyGridEdit
            Dim artikel = DBObject.GetDBObject(Of Artikel)(2, New DBObjectArgs(_factory))
            Dim view As New DataViewWithSQLSelect(_factory, "SELECT ArtikelID FROM Artikel ORDER BY ArtikelID")
            Dim editor As New DBObjectPropertyGridEdit(New DbObjectPropertyGridBindingItem(artikel, view) With {.DbObjectTypeTitle = "Artikel"}, Nothing)
            editor.Show()
            editor.EditLockRadButtonElement.PerformClick()
            Return editor
        End Function

        ''' <summary>Sets a value in the grid as the user does: the grid reports the changed item.</summary>
        Private Shared Sub Edit(editor As DBObjectPropertyGridEdit, name As String, value As Object)
            Dim grid = editor.RadPropertyGrid.Controls.OfType(Of PropertyGrid)().Single()
            Dim root = grid.SelectedGridItem
            While root.Parent IsNot Nothing
                root = root.Parent
            End While
            Dim item = root.GridItems.Cast(Of GridItem)().Single(Function(i) i.Label = name)
            Dim old = item.Value
            editor.PropertyStore(name).Value = value
            GetType(PropertyGrid).GetMethod("OnPropertyValueChanged", BindingFlags.NonPublic Or BindingFlags.Instance).
                Invoke(grid, {New PropertyValueChangedEventArgs(item, old)})
        End Sub

        ''' <summary>Closes the next message box the editor shows.</summary>
        Private Shared Function CloseNextMessageBox() As Timer
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim box = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))
                                       If box IsNot Nothing Then
                                           timer.Stop()
                                           box.Close()
                                       End If
                                   End Sub
            timer.Start()
            Return timer
        End Function

        Private Function StoredValue(column As String) As Object
            Return _factory.GetFirstDataRow("SELECT " & column & " FROM Artikel WHERE ArtikelID = 2")(column)
        End Function

        <Fact>
        Public Sub EditorSavesAnEditedRecordAndUndoesAnotherEdit()
            Using editor = OpenEditor()
                Assert.Equal("Mutter", editor.PropertyStore("Bezeichnung").Value)
                Assert.True(editor.NavigationNextRadButtonElement.Enabled)
                Assert.True(editor.PropertyStore("ArtikelID").ReadOnly)

                Edit(editor, "Bezeichnung", "Mutter M8")
                Assert.True(editor.EditSaveRadButtonElement.Enabled)
                editor.EditSaveRadButtonElement.PerformClick()
                Assert.Equal("Mutter M8", StoredValue("Bezeichnung"))
                Assert.False(editor.EditSaveRadButtonElement.Enabled)

                Edit(editor, "Preis", 9.99)
                editor.EditUndoRadButtonElement.PerformClick()
                Assert.Equal(0.05, CDbl(editor.PropertyStore("Preis").Value))
                Assert.Equal(0.05, CDbl(StoredValue("Preis")))
                editor.Close()
            End Using
        End Sub

        <Fact>
        Public Sub EditorRefusesAnEmptyRequiredValueAndRereadsAfterAConcurrentChange()
            Using editor = OpenEditor()
                Edit(editor, "Bezeichnung", Nothing)
                Using CloseNextMessageBox()
                    editor.EditSaveRadButtonElement.PerformClick()
                End Using
                Assert.Equal("Mutter", StoredValue("Bezeichnung"))
                Assert.True(editor.EditSaveRadButtonElement.Enabled)
                ' An empty column as Telerik's store holds it: the row's DBNull.
                Edit(editor, "Bezeichnung", DBNull.Value)
                Using CloseNextMessageBox()
                    editor.EditSaveRadButtonElement.PerformClick()
                End Using
                Assert.Equal("Mutter", StoredValue("Bezeichnung"))

                Edit(editor, "Bezeichnung", "Mutter M8")
                _factory.Executer("UPDATE Artikel SET Preis = 0.07 WHERE ArtikelID = 2").NonQuery()
                Using CloseNextMessageBox()
                    editor.EditSaveRadButtonElement.PerformClick()
                End Using
                Assert.Equal("Mutter", StoredValue("Bezeichnung"))
                Assert.Equal(0.07, CDbl(editor.PropertyStore("Preis").Value))
                Assert.Equal("Mutter", editor.PropertyStore("Bezeichnung").Value)
                editor.Close()
            End Using
        End Sub

        <Fact>
        Public Sub GridProvidersGiveTheirLanguagesTexts()
            LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New ItalianRadGridLocalizationProvider
            Assert.Equal("Contiene", LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider.GetLocalizedString(RadGridStringId.FilterFunctionContains))
            For Each provider As RadGridLocalizationProvider In {New GermanRadGridLocalizationProvider, New ItalianRadGridLocalizationProvider,
                    New FrenchRadGridLocalizationProvider, New SpanishRadGridLocalizationProvider, New TurkishRadGridLocalizationProvider,
                    New ChineseRadGridLocalizationProvider}
                Assert.Contains("[{0}]", provider.GetLocalizedString("CustomFilterDialogCaption"))
                Assert.NotEqual(RadGridStringId.CopyMenuItem, provider.GetLocalizedString(RadGridStringId.CopyMenuItem))
                ' A key with no Case of its own gets the base provider's text.
                Assert.Equal(New RadGridLocalizationProvider().GetLocalizedString("UnknownKey"), provider.GetLocalizedString("UnknownKey"))
            Next
            LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = Nothing
        End Sub

        <Fact>
        Public Sub ComboColumnAutoCompleteLeavesTheGridUnfiltered()
            Using grid As New RadGridView
                Dim column As New GridViewMultiComboBoxColumn("Artikel") With {.DisplayMember = "Bezeichnung"}
                grid.Columns.Add(column)
                column.SetDefaultAutoCompleteMode()
                Assert.Equal(0, grid.MasterTemplate.FilterDescriptors.Count)
            End Using
        End Sub

        <Fact>
        Public Sub CollapsiblePanelCollapsesToItsHeaderAndExpandsToItsHeight()
            Using form As New Form, panel As New CollapsiblePanel With {.Height = 150}
                form.Controls.Add(panel)
                form.Show()
                Dim events As New List(Of String)
                AddHandler panel.Collapsing, Sub(s, e) events.Add("Collapsing")
                AddHandler panel.Collapsed, Sub(s, e) events.Add("Collapsed")
                AddHandler panel.Expanded, Sub(s, e) events.Add("Expanded")

                panel.HeaderButton.PerformClick()
                Assert.False(panel.IsExpanded)
                Assert.True(panel.Height < 40)
                panel.IsExpanded = True
                Assert.Equal(150, panel.Height)
                Assert.Equal({"Collapsing", "Collapsed", "Expanded"}, events)

                AddHandler panel.Collapsing, Sub(s, e) e.Cancel = True
                panel.IsExpanded = False
                Assert.True(panel.IsExpanded)
                Assert.Equal(150, panel.Height)
            End Using
        End Sub

        ''' <summary>A form that collapses its panel while it builds itself, before it is shown.</summary>
        <Fact>
        Public Sub CollapsiblePanelCollapsedBeforeItsFormIsShownStaysCollapsedAndExpandsToItsHeight()
            Using form As New Form, panel As New CollapsiblePanel With {.Height = 150}
                form.Controls.Add(panel)
                panel.IsExpanded = False
                form.Show()
                Assert.False(panel.IsExpanded)
                Assert.True(panel.Height < 40)
                panel.IsExpanded = True
                Assert.Equal(150, panel.Height)
            End Using
        End Sub

        <Fact>
        Public Sub RecordInfoDisplayShowsNoEarlierGuidForARecordNotHandledByNdm()
            Using display As New DbObjectDataRecordInfoDisplay
                Dim guidBox = display.Controls.Find("GuidRadTextBox", True).Single()
                display.ReadData(New Global.Nova.NDM.DataRecordInfo With {.HandledByNdm = True, .ObjectGuid = Guid.NewGuid()})
                display.ReadData(New Global.Nova.NDM.DataRecordInfo With {.HandledByNdm = False})
                Assert.Equal(display.RecordNotHandledByNdmText, guidBox.Text)
            End Using
        End Sub

        ''' <summary>The start's "update available" box as MainForm builds it: OK and the "Update now" element made buttons in code.</summary>
        <Fact>
        Public Sub FormMessageShowsItsCodeMadeButtonsAndHandsOnTheirClicks()
            Dim jetzt As New RadButtonElement("Update now")
            Dim geklickt = False
            AddHandler jetzt.Click, Sub() geklickt = True
            Using box As New Global.NORROVIO.UI.Common.FormMessage("Update", "A new version is available.", Nothing, False, New Drawing.Size(300, 135))
                box.AddCustomButton(jetzt, 1)
                Dim antwort As DialogResult
                Tools.Programm.Modal(Sub() antwort = box.ShowDialog(),
                    Sub(f)
                        For Each knopf In Tools.Programm.Alle(f).OfType(Of RadButton)()
                            ' Its text fits, and it lies inside the window.
                            Assert.True(knopf.Width >= knopf.GetPreferredSize(Drawing.Size.Empty).Width AndAlso knopf.Height >= 20, knopf.Text & " " & knopf.Size.ToString())
                            Assert.True(f.ClientRectangle.Contains(f.RectangleToClient(knopf.RectangleToScreen(knopf.ClientRectangle))), knopf.Text)
                        Next
                        Tools.Programm.Alle(f).OfType(Of RadButton)().Single(Function(k) k.Text = "Update now").PerformClick()
                        Tools.Programm.Alle(f).OfType(Of RadButton)().Single(Function(k) k.Text = "OK").PerformClick()
                    End Sub)
                Assert.True(geklickt)
                Assert.Equal(DialogResult.OK, antwort)
            End Using
        End Sub

        ''' <summary>"Update now" as MainForm's handler uses it: the element's click closes the box's owner.</summary>
        <Fact>
        Public Sub FormMessageCustomButtonEndsTheBoxSoItsElementCanCloseTheOwner()
            Using owner As New Form With {.ShowInTaskbar = False}
                owner.Show()
                Dim jetzt As New RadButtonElement("Update now")
                AddHandler jetzt.Click, Sub() owner.Close()
                Using box As New Global.NORROVIO.UI.Common.FormMessage("Update", "A new version is available.", Nothing, False, New Drawing.Size(300, 135))
                    box.AddCustomButton(jetzt, 1)
                    Tools.Programm.Modal(Sub() box.ShowDialog(owner),
                        Sub(f) Tools.Programm.Alle(f).OfType(Of RadButton)().Single(Function(k) k.Text = "Update now").PerformClick())
                    Assert.False(box.Visible)
                    Assert.True(owner.IsDisposed)
                End Using
            End Using
        End Sub

    End Class

End Namespace
