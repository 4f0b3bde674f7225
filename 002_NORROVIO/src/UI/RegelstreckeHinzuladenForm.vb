' Runs a modal dialog that loads a rule-path file, lists the entries it contains as checkable
' items and hands the checked ones back to the caller. A file is read either when a path is passed
' to the constructor or when one is picked via the browse button, and each load replaces the list
' contents. While the user checks items, the checked count is capped at the number of free slots
' given to the constructor. On accept, the checked entries are copied into GewaehlteRegelstrecken
' and the dialog closes with DialogResult.OK.
Imports NORROVIO.Extensions
Imports NORROVIO.Serialization

Namespace UI
    Public Class RegelstreckeHinzuladenForm
        ''' <summary>
        ''' Upper bound for checked items; it drives both the cancel logic in ItemCheckedChanging
        ''' and the disabling in SetListItemsEnabled.
        ''' </summary>
        Private ReadOnly _anzahlFreieRegelstrecken As Integer
        ''' <summary>
        ''' The same list instance is exposed by GewaehlteRegelstrecken and refilled by WriteData,
        ''' so callers should read it after the dialog closes with OK.
        ''' </summary>
        Private _GewaehlteRegelstrecken As List(Of NORROVIO.Serialization.V5.Regelstrecke.Regelstrecke)

        Public Sub New(ByVal anzahlFreieRegelstrecken As Integer, Optional ByVal path As String = Nothing)
            InitializeComponent()

            _anzahlFreieRegelstrecken = anzahlFreieRegelstrecken
            _GewaehlteRegelstrecken = New List(Of Serialization.V5.Regelstrecke.Regelstrecke)

            ' The file is read inside the constructor, so read errors or an unknown extension
            ' surface as exceptions to whoever creates the form.
            If (Not String.IsNullOrEmpty(path)) Then DateiEinlesen(path)
        End Sub

        Public ReadOnly Property GewaehlteRegelstrecken As List(Of NORROVIO.Serialization.V5.Regelstrecke.Regelstrecke)
            Get
                Return _GewaehlteRegelstrecken
            End Get
        End Property

        Private Sub RegelstreckeHinzuladenForm_Load(sender As Object, e As EventArgs) Handles Me.Load
            Me.SetDefaultIcon()
            SetTranslations()
        End Sub

        Private Sub ImportierbareRegelstreckenRadCheckedListBox_ItemCheckedChanged(sender As Object, e As Telerik.WinControls.UI.ListViewItemEventArgs) Handles ImportierbareRegelstreckenRadCheckedListBox.ItemCheckedChanged
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Runs after the check change, so the counts reflect the new state: the accept button
            ' follows whether anything is checked, and items are enabled or disabled against the
            ' limit.
            SetEnabledState()
            SetListItemsEnabled()
        End Sub

        Private Sub ImportierbareRegelstreckenRadCheckedListBox_ItemCheckedChanging(sender As Object, e As Telerik.WinControls.UI.ListViewItemCancelEventArgs) Handles ImportierbareRegelstreckenRadCheckedListBox.ItemCheckedChanging
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Only checking an unchecked item is limited, and unchecking is always allowed.
            ' Example with a limit of 2: two items are checked, and checking a third is cancelled
            ' because 2 >= 2. With a limit of 0, every attempt to check is cancelled.
            If e.Item.CheckState = Telerik.WinControls.Enumerations.ToggleState.Off Then
                If ImportierbareRegelstreckenRadCheckedListBox.CheckedItems.Count >= _anzahlFreieRegelstrecken Then
                    e.Cancel = True
                End If
            End If
        End Sub

        Private Sub BrowseAusgewaehlteDateiRadButton_Click(sender As Object, e As EventArgs) Handles BrowseAusgewaehlteDateiRadButton.Click
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Using ofd As New OpenFileDialog()
                ofd.Filter = Main.gApp.GetRegelstreckenDateiOeffnenDialogFilter()
                ofd.Multiselect = False
                If ofd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    DateiEinlesen(ofd.FileName)
                End If
            End Using
        End Sub

        Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles AbbrechenRadButton.Click
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End Sub

        Private Sub UebernehmenRadButton_Click(sender As Object, e As EventArgs) Handles UebernehmenRadButton.Click
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            WriteData()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub

        Private Sub SetTranslations()
            Me.Text = Main.gApp.Language.Text("RegelstreckeHinzuladen_Titel")
            AusgewaehlteDateiRadLabel.Text = Main.gApp.Language.Text("RegelstreckeHinzuladen_AusgewaehlteDatei")
            AnzahlImportierbarerRegelstreckenRadLabel.Text = Main.gApp.Language.Text("RegelstreckeHinzuladen_AnzahlDateien").Replace("{Anzahl}", _anzahlFreieRegelstrecken.ToString)
            UebernehmenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
            AbbrechenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
        End Sub

        Private Sub DateiEinlesen(ByVal datei As String)
            Dim loadedRegelstrecken As New List(Of Serialization.V5.Regelstrecke.Regelstrecke)

            AusgewaehlteDateiRadTextBox.Text = IO.Path.GetFileName(datei)

            Dim content As String = IO.File.ReadAllText(datei)

            'Regelstrecken V5
            Dim fileReader As NORROVIO.Serialization.FileLoader.INCPFileReader = Main.gApp.GetRegelstreckenFileReader().SingleOrDefaultByExtension(IO.Path.GetExtension(datei))
            ' The reader is matched by reference against the two loader singletons, so a reader
            ' that is neither instance falls through to the exception.
            If fileReader Is NORROVIO.Serialization.FileLoader.RegelstreckenLoader.Instance Then
                loadedRegelstrecken = NORROVIO.Serialization.FileLoader.RegelstreckenLoader.Instance.FromXml(IO.Path.GetFileNameWithoutExtension(datei), content).Regelstrecken

                'Konvertierung von Test-Regelstreckendaten zu Regelstreckendaten
            ElseIf fileReader Is NORROVIO.Serialization.FileLoader.RegelstreckenTestLoader.Instance Then
                Dim norrovioDataFromFile = NORROVIO.Serialization.FileLoader.RegelstreckenTestLoader.Instance.FromXml(IO.Path.GetFileNameWithoutExtension(datei), content)

                ' Each entry from the test-data file is added unchanged to the same list type used
                ' for regular files.
                For Each regelstreckeTest In norrovioDataFromFile.Regelstrecken
                    loadedRegelstrecken.Add(regelstreckeTest)
                Next

            Else
                ' Raised when neither loader matches. From the browse button, it propagates out of
                ' the click handler.
                Throw New InvalidOperationException($"Could not determine a reader for the file path [{datei}].")
            End If

            ReadData(loadedRegelstrecken)
        End Sub

        Private Sub WriteData()
            GewaehlteRegelstrecken.Clear()

            ' DirectCast relies on ReadData having bound a list of CheckedListBoxRegelstrecke as
            ' the data source.
            For Each item In ImportierbareRegelstreckenRadCheckedListBox.CheckedItems
                Dim checkedListBoxRegelstrecke = DirectCast(item.DataBoundItem, CheckedListBoxRegelstrecke)
                GewaehlteRegelstrecken.Add(checkedListBoxRegelstrecke.Regelstrecke)
            Next
        End Sub

        Private Sub ReadData(ByVal regelstrecken As IEnumerable(Of NORROVIO.Serialization.V5.Regelstrecke.Regelstrecke))
            ' Assigning a new data source discards any checks made on a previously loaded file.
            ImportierbareRegelstreckenRadCheckedListBox.DataSource = regelstrecken.Select(Function(r) New CheckedListBoxRegelstrecke(r)).ToList()
            ' These member names must match the property names of CheckedListBoxRegelstrecke as
            ' strings, so renaming those properties breaks the binding without a compile error.
            ImportierbareRegelstreckenRadCheckedListBox.DisplayMember = "Titel"
            ImportierbareRegelstreckenRadCheckedListBox.ValueMember = "Regelstrecke"
            ImportierbareRegelstreckenRadCheckedListBox.CheckedMember = "CheckState"
            ' Re-evaluated after each load, so the accept button is disabled until something in
            ' the new list is checked.
            SetEnabledState()

        End Sub

        Private Sub SetEnabledState()
            UebernehmenRadButton.Enabled = ImportierbareRegelstreckenRadCheckedListBox.CheckedItems.Count > 0
        End Sub

        Private Sub SetListItemsEnabled()
            ' Once the limit is reached, only checked items stay enabled, which lets the user
            ' uncheck but not pick more. Below the limit, every item is re-enabled.
            Dim limitReached = ImportierbareRegelstreckenRadCheckedListBox.CheckedItems.Count >= _anzahlFreieRegelstrecken

            For Each item In ImportierbareRegelstreckenRadCheckedListBox.Items
                If Not limitReached Then
                    item.Enabled = True
                Else
                    item.Enabled = item.CheckState = Telerik.WinControls.Enumerations.ToggleState.On
                End If
            Next
        End Sub

        ''' <summary>
        ''' Binding wrapper that supplies a display title and an initial unchecked state for each
        ''' loaded entry.
        ''' </summary>
        Private Class CheckedListBoxRegelstrecke
            Public Sub New(ByVal regelstrecke As NORROVIO.Serialization.V5.Regelstrecke.Regelstrecke)
                Me.Regelstrecke = regelstrecke
                Me.CheckState = System.Windows.Forms.CheckState.Unchecked

                ' Entries with an empty or whitespace title are shown under a localized fallback
                ' text, and the entry itself is left unchanged.
                If (String.IsNullOrWhiteSpace(regelstrecke.Titel)) Then
                    Me.Titel = Main.gApp.Language.Text("Regelstrecke_Auslegung")
                Else
                    Me.Titel = regelstrecke.Titel
                End If

            End Sub

            Public Property Titel As String
            Public Property Regelstrecke As NORROVIO.Serialization.V5.Regelstrecke.Regelstrecke
            Public Property CheckState As System.Windows.Forms.CheckState

        End Class

    End Class

End Namespace
