' Edits one DBObject row in a Telerik property grid. Each DataColumn of the object's table becomes
' a PropertyStoreItem. On save, the values are copied back into the row and stored through
' DbObjectBindingSource. The binding item supplies the object, an optional view for Previous/Next
' navigation, the optional new, update and delete contexts, the permissions and the editor hooks.
' _changeIntern suppresses change tracking while the code itself rebuilds the grid, and _changed
' and _newRecord drive the save prompts and, through SetChangeFlag, the ribbon buttons. Load must
' initialise the binding source before ReadData, and closing, navigating and locking each resolve
' pending edits through SaveIfNecessary first.
Imports System.ComponentModel
Imports Nova.DBObject
Imports Nova.Types
Imports Nova.UI
Imports Nova.UI.Extender.DBObject
Imports Telerik.WinControls.Layouts
Imports Telerik.WinControls.UI
Imports Tools = Nova.UI.Tools
Imports Nova.UI.Extender.ControlLock
Imports Nova.UI.Extender.Validation
Imports PELNOVAN.Tools

Namespace DbObjectPropertyGridEditing
Public Class DBObjectPropertyGridEdit
    Inherits RadForm

    ''' <summary>
    ''' Source of the edited object, view, contexts, permissions and per-column hooks; the
    ''' constructor rejects Nothing, so every handler can use it without checks.
    ''' </summary>
    Private ReadOnly _dbObjectPropertyGridBindingItem As DbObjectPropertyGridBindingItem
    Private ReadOnly _icon As Drawing.Icon
    ''' <summary>
    ''' Replaced by the binding source's Current whenever CurrentItemChanged fires with a
    ''' non-Nothing item, so it follows navigation.
    ''' </summary>
    Private _dbObject As DBObject.DBObject
    ''' <summary>
    ''' When Nothing, the binding source is initialised with the single object only; otherwise with
    ''' this view, which gives Previous/Next something to move through.
    ''' </summary>
    Private ReadOnly _dataViewWithSqlSelect As DataViewWithSQLSelect
    ''' <summary>
    ''' True while the grid shows a row not yet stored. It is set from IsNewRow, when the binding
    ''' source has no current item, and by the New button, and ReadData then calls NewRow. WriteData
    ''' and Rueckgaengig clear it.
    ''' </summary>
    Private _newRecord As Boolean
    ''' <summary>
    ''' True while the form changes the grid or binding source itself. In that state
    ''' PropertyValueChanged is ignored and SetChangeFlag does nothing. Callers save and restore the
    ''' old value instead of resetting it, so nested calls keep the outer state.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' Set by user edits in the grid; WriteData returns without writing while it is False.
    ''' </summary>
    Private _changed As Boolean
    ''' <summary>
    ''' Rebuilt by every ReadData; CheckData and WriteData read the edited values from here, not
    ''' from the row.
    ''' </summary>
    Private _radPropertyStore As RadPropertyStore
    ''' <summary>
    ''' Guards the "..." button so it is added only to the first text box editor initialised; later
    ''' initialisations only set MaxLength.
    ''' </summary>
    Private _textboxEditorInitialized As Boolean

    ''' <summary>
    ''' _newRecord is captured from IsNewRow here, before Load, so a new object opens unlocked and
    ''' gets a row from ReadData. The English defaults can be replaced through TextResources before
    ''' Load.
    ''' </summary>
    Public Sub New(ByVal dbObjectPropertyGridBindingItem As DbObjectPropertyGridBindingItem, ByVal icon As Drawing.Icon)
        Call MyBase.New()
        InitializeComponent()

        If (dbObjectPropertyGridBindingItem Is Nothing) Then
            Throw New ArgumentNullException(NameOf(dbObjectPropertyGridBindingItem))
        End If
        _dbObjectPropertyGridBindingItem = dbObjectPropertyGridBindingItem
        _icon = icon
        _dbObject = dbObjectPropertyGridBindingItem.DbObject
        _newRecord = _dbObject.IsNewRow
        _dataViewWithSqlSelect = dbObjectPropertyGridBindingItem.DataViewWithSqlSelect
        Me.TextResources = GetDefaultTextResources()
    End Sub

    ''' <summary>
    ''' Looked up by GetTextResource. The default dictionary compares keys case-insensitively, which
    ''' a replacement dictionary need not do.
    ''' </summary>
    Public Overridable Property TextResources As IDictionary(Of String, String)

    ''' <summary>
    ''' Nothing until the first ReadData, and replaced by a new store on each later ReadData.
    ''' </summary>
    Public ReadOnly Property PropertyStore As RadPropertyStore
        Get
            Return _radPropertyStore
        End Get
    End Property

    Public ReadOnly Property EditGroup As RadRibbonBarGroup
        Get
            Return Me.EditRadRibbonBarGroup
        End Get
    End Property

    ''' <summary>
    ''' Does nothing in the designer. The ribbon group is integrated before the binding source is
    ''' initialised under _changeIntern, so events raised during Init don't mark the record as
    ''' changed; ReadData then builds the grid.
    ''' </summary>
    Private Sub DocumentSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If (Me.DesignMode OrElse LicenseManager.UsageMode = LicenseUsageMode.Designtime) Then
            Return
        End If

        Me.Icon = _icon
        InitTextResources()
        With Me.RadPropertyGrid.PropertyGridElement.PropertyTableElement
            ' The value column gets two thirds of the grid width, e.g. a 600 px grid gives
            ' CInt(396.0) = 396.
            .ValueColumnWidth = CInt(Me.RadPropertyGrid.Width * 0.66)
        End With
        Me.RadRibbonBar1.RibbonBarElement.ApplicationButtonElement.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        ' A new record opens editable, so the user can type without pressing Unlock first.
        If (_newRecord) Then
            If (Not Me.ControlLock.ControlsEnabled) Then
                Me.ControlLock.EnableControls()
            End If
        End If
        _dbObjectPropertyGridBindingItem.IntegrateToEditRadRibbonBarGroup(Me, Me.MainRibbonTab)
        With Me
            Dim changeIntern = ._changeIntern
            Try
                ._changeIntern = True
                If (._dataViewWithSqlSelect Is Nothing) Then
                    .DbObjectBindingSource.Init(._dbObject)
                Else
                    .DbObjectBindingSource.Init(._dbObject.GetType(), ._dataViewWithSqlSelect, CType(._dbObject.DataFactory, DBObjectArgs))
                    ' Moves to the edited object's ID so navigation starts from it rather than
                    ' from the first row of the view.
                    .DbObjectBindingSource.PositionByPK(._dbObjectPropertyGridBindingItem.DbObject.ID)
                End If
            Finally
                ._changeIntern = changeIntern
            End Try
        End With
        Me.ReadData()
    End Sub

    ''' <summary>
    ''' Runs after closing was allowed by the Closing handler, so no pending edits are prompted for
    ''' here.
    ''' </summary>
    Private Sub DocumentSelection_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.DbObjectBindingSource.Dispose()
    End Sub

    ''' <summary>
    ''' Passing True makes a "No" answer close without reverting; a Cancelled result (Cancel, or
    ''' CheckData failing after "Yes") keeps the form open.
    ''' </summary>
    Private Sub DBObjectPropertyGridEdit_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        If (Me.SaveIfNecessary(True) = SaveResult.Cancelled) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub CloseRadButtonElement_Click(sender As Object, e As EventArgs) Handles FileCloseRadButtonElement.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The binding item decides which editor each property uses.
    ''' </summary>
    Private Sub RadPropertyGrid_EditorRequired(sender As Object, e As PropertyGridEditorRequiredEventArgs) Handles RadPropertyGrid.EditorRequired
        _dbObjectPropertyGridBindingItem.OnPropertyGridEditorRequired(Me, e)
    End Sub

    ''' <summary>
    ''' Each time a text box editor opens, its MaxLength is copied from the DataColumn whose name
    ''' matches the grid item.
    ''' </summary>
    Private Sub RadPropertyGrid_EditorInitialized(sender As Object, e As Telerik.WinControls.UI.PropertyGridItemEditorInitializedEventArgs) Handles RadPropertyGrid.EditorInitialized
        Dim textBoxEditor = TryCast(e.Editor, PropertyGridTextBoxEditor)

        If (textBoxEditor IsNot Nothing) Then
            CType(textBoxEditor.EditorElement, RadTextBoxElement).TextBoxItem.MaxLength = _dbObject.Table.Columns(e.Item.Name).MaxLength

            If (Not _textboxEditorInitialized) Then
                Me.AddButtonToPropertyGridTextBoxEditor(textBoxEditor)
                _textboxEditorInitialized = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the "..." button. The editor comes from the button's Tag, and the dialog starts
    ''' with the editor's value and MaxLength; the value is written back only on OK.
    ''' </summary>
    Private Sub PropertyGridTextBoxEditorButton_Click(sender As Object, e As EventArgs)
        Cursor.Current = Cursors.WaitCursor
        Dim textBoxEditor = CType((TryCast(sender, RadButtonElement)).Tag, PropertyGridTextBoxEditor)
        Using inputDialog = New TextBoxInput("Bearbeiten")
            inputDialog.MaxLength = textBoxEditor.MaxLength
            inputDialog.Value = CStr(textBoxEditor.Value)
            If (inputDialog.ShowDialog(Me) = DialogResult.OK) Then
                textBoxEditor.Value = inputDialog.Value
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Only user edits get here; the binding item is told first, then _changed is set, which
    ''' enables Save and Undo.
    ''' </summary>
    Private Sub RadPropertyGrid_PropertyValueChanged(sender As Object, e As PropertyGridItemValueChangedEventArgs) Handles RadPropertyGrid.PropertyValueChanged
        If (_changeIntern) Then
            Return
        End If

        Me._dbObjectPropertyGridBindingItem.OnPropertyGridValueChanged(Me, e)
        SetChangeFlag(True)
    End Sub

    ''' <summary>
    ''' Keeps the navigation buttons, _dbObject and the title in step with the current item. The
    ''' title is e.g. "Title (Neu)" for a new row, or "Title [" plus the object's ToString plus "]".
    ''' </summary>
    Private Sub BindingSource_CurrentItemChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DbObjectBindingSource.CurrentItemChanged
        SetNavigationControls()
        If (Me.DbObjectBindingSource.Current Is Nothing) Then
            _newRecord = True
        Else
            _dbObject = Me.DbObjectBindingSource.Current
        End If
        If (_newRecord) Then
            Me.Text = _dbObjectPropertyGridBindingItem.DbObjectTypeTitle & " (Neu)"
        Else
            Me.Text = _dbObjectPropertyGridBindingItem.DbObjectTypeTitle & " [" & _dbObject.ToString & "]"
        End If
    End Sub

    ''' <summary>
    ''' Public so a caller that replaces TextResources after Load can relabel the ribbon; the Unlock
    ''' label and the messages are read each time they are used.
    ''' </summary>
    Public Sub InitTextResources()
        MainRibbonTab.Text = GetTextResource("Main")
        FileRadRibbonBarGroup.Text = GetTextResource("File")
        Me.FileCloseRadButtonElement.Text = GetTextResource("Close")
        Me.FileNewRadButtonElement.Text = GetTextResource("New")
        Me.FileDeleteRadButtonElement.Text = GetTextResource("Delete")
        Me.EditRadRibbonBarGroup.Text = GetTextResource("Edit")
        Me.EditSaveRadButtonElement.Text = GetTextResource("Save")
        Me.EditUndoRadButtonElement.Text = GetTextResource("Undo")
        Me.EditLockRadButtonElement.Text = GetTextResource("Lock")
        Me.NavigationPreviousRadButtonElement.Text = GetTextResource("Previous")
        Me.NavigationNextRadButtonElement.Text = GetTextResource("Next")
    End Sub

    ''' <summary>
    ''' Starts a new row first when _newRecord is set, passing NewRowContext when present. It then
    ''' creates one store item per column, holding the row's current value, runs the type hook and
    ''' sets the read-only state. Assigning SelectedObject rebuilds the grid. The Finally block
    ''' restores _changeIntern and then resets the change state, which takes effect only when no
    ''' outer caller still holds _changeIntern.
    ''' </summary>
    Private Sub ReadData()
        With Me
            Dim changeIntern = ._changeIntern

            Try
                ._changeIntern = True

                If (._newRecord) Then
                    If (Not ._dbObjectPropertyGridBindingItem.NewRowContext Is Nothing) Then
                        Me.DbObjectBindingSource.NewRow(._dbObjectPropertyGridBindingItem.NewRowContext)
                    Else
                        Me.DbObjectBindingSource.NewRow()
                    End If
                End If

                ._radPropertyStore = New RadPropertyStore()
                For Each dbObjectDataColumn As DataColumn In ._dbObject.Table.Columns.OfType(Of DataColumn)()
                    Dim pi = New PropertyStoreItem(dbObjectDataColumn.DataType,
                                                   dbObjectDataColumn.ColumnName, ._dbObject.Row(dbObjectDataColumn.ColumnName))
                    ' ReadOnly is assigned after this hook, so any ReadOnly value the hook sets is
                    ' overwritten.
                    ._dbObjectPropertyGridBindingItem.OnInitializePropertyType(dbObjectDataColumn, pi)

                    pi.ReadOnly = Me.IsReadOnly(dbObjectDataColumn)
                    ._radPropertyStore.Add(pi)
                Next
                Me.RadPropertyGrid.SelectedObject = ._radPropertyStore
                Me.DbObjectBindingSource.ObjectRead = True
            Finally
                ._changeIntern = changeIntern
                Me.SetChangeFlag(False)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Locks DataColumn.ReadOnly columns, AutoIncrement columns and, for NDM-handled tables, the
    ''' mapped NDM object column. That name comparison ignores case, so two spellings differing only
    ''' in case still match.
    ''' </summary>
    Private Function IsReadOnly(column As DataColumn) As Boolean
        'Read only columns
        If (column.ReadOnly) Then
            Return True
        End If

        'Identity columns
        If (column.AutoIncrement) Then
            Return True
        End If

        'NDM object columns
        If (_dbObject.TableSchema.HandledByNDM AndAlso
            String.Equals(_dbObject.Mapping.NDMObjectColumn, column.ColumnName, StringComparison.OrdinalIgnoreCase)) Then

            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Copies only editable items back, so locked columns keep the row's values, then updates with
    ''' UpdateContext when set. A DBConcurrencyException shows a message, refreshes and rebuilds the
    ''' grid, which discards the user's edits. Other exceptions reach the caller, but _newRecord is
    ''' still cleared in Finally.
    ''' </summary>
    Private Sub WriteData()
        Try
            If (Not _changed) Then
                Return
            End If

            For Each radPropertyStoreItem As PropertyStoreItem In _radPropertyStore
                If (Not radPropertyStoreItem.ReadOnly) Then
                    _dbObject.Row.Item(radPropertyStoreItem.PropertyName) = radPropertyStoreItem.Value
                End If
            Next
            _newRecord = False
            If (_dbObjectPropertyGridBindingItem.UpdateContext Is Nothing) Then
                Me.DbObjectBindingSource.Update()
            Else
                Me.DbObjectBindingSource.Update(_dbObjectPropertyGridBindingItem.UpdateContext)
            End If
        Catch ex As DBConcurrencyException
            MsgBox(Me.GetTextResource("DbConcurrencyMessage"), MsgBoxStyle.Exclamation)
            Me.DbObjectBindingSource.Refresh()
            Me.ReadData()
        Finally
            _newRecord = False
        End Try
    End Sub

    ''' <summary>
    ''' Checks every item, read-only ones included. E.g. a non-nullable column holding DBNull shows
    ''' "Must not be null: " plus its property name and returns False, so callers skip WriteData and
    ''' the row stays untouched.
    ''' </summary>
    Private Function CheckData() As Boolean
        For Each radPropertyStoreItem As PropertyStoreItem In _radPropertyStore
            ' Stops at the first column that does not allow DBNull and whose value is Nothing or
            ' DBNull. The message names that property.
            If Not (Me._dbObject.Table.Columns(radPropertyStoreItem.PropertyName)).AllowDBNull AndAlso
               (radPropertyStoreItem.Value Is Nothing OrElse IsDBNull(radPropertyStoreItem.Value)) Then

                MsgBox(Me.GetTextResource("Must not be null:") & " " & radPropertyStoreItem.PropertyName)
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Clears both flags, then discards the edit. A new row is cancelled in the binding source; a
    ''' stored row is refreshed. readData False is used by navigation, which rebuilds the grid
    ''' itself after moving.
    ''' </summary>
    Private Sub Rueckgaengig(ByVal readData As Boolean)
        _newRecord = False
        _changed = False
        If (Me.DbObjectBindingSource.Current.IsNewRow) Then
            Me.DbObjectBindingSource.Cancel()

            'Pruefung DbConcurrency
            If Not Me._dbObject.Exists Then
                MsgBox(Me.GetTextResource("NoMoreRecordsToDisplay"), MsgBoxStyle.Exclamation)
                _newRecord = False
                Me.Close()
                Return
            End If
        Else
            Me.DbObjectBindingSource.Refresh()
        End If
        If (readData) Then
            Me.ReadData()
        End If
    End Sub

    ''' <summary>
    ''' Ignored while _changeIntern is set. When unlocked: Save is enabled only after changes; Undo
    ''' needs a current item plus changes or a new record; Delete needs a stored row and
    ''' AllowDelete. When locked, only New (per AllowAddNew) can be enabled, and the lock button
    ''' offers Unlock.
    ''' </summary>
    Private Sub SetChangeFlag(ByVal bChanged As Boolean)
        If (Not _changeIntern) Then
            _changed = bChanged
            If (Me.ControlLock.ControlsEnabled) Then
                Me.EditLockRadButtonElement.Text = GetTextResource("Lock")
                Me.EditLockRadButtonElement.Image = My.Resources.lock
                Me.FileNewRadButtonElement.Enabled = Me._dbObjectPropertyGridBindingItem.AllowAddNew
                If (_changed) Then
                    Me.EditSaveRadButtonElement.Enabled = True
                    If (Me.DbObjectBindingSource.Current Is Nothing) Then
                        Me.EditUndoRadButtonElement.Enabled = False
                    Else
                        Me.EditUndoRadButtonElement.Enabled = True
                    End If
                Else
                    Me.EditSaveRadButtonElement.Enabled = False
                    If (_newRecord) Then
                        If (Me.DbObjectBindingSource.Current Is Nothing) Then
                            Me.EditUndoRadButtonElement.Enabled = False
                        Else
                            Me.EditUndoRadButtonElement.Enabled = True
                        End If
                        Me.FileDeleteRadButtonElement.Enabled = False
                    Else
                        Me.EditUndoRadButtonElement.Enabled = False
                        Me.FileDeleteRadButtonElement.Enabled = Me._dbObjectPropertyGridBindingItem.AllowDelete
                    End If
                End If
            Else
                Me.EditLockRadButtonElement.Text = GetTextResource("Unlock")
                Me.EditLockRadButtonElement.Image = My.Resources.unlock
                Me.FileNewRadButtonElement.Enabled = Me._dbObjectPropertyGridBindingItem.AllowAddNew
                Me.EditSaveRadButtonElement.Enabled = False
                Me.FileDeleteRadButtonElement.Enabled = False
                Me.EditUndoRadButtonElement.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Used by navigation and locking, where "No" must revert the pending edit.
    ''' </summary>
    Private Function SaveIfNecessary() As SaveResult
        Return Me.SaveIfNecessary(False)
    End Function

    ''' <summary>
    ''' Returns DataUnchanged without asking when nothing is pending. "Yes" validates and writes,
    ''' and returns Cancelled if validation fails. "No" either just closes or reverts and rereads. A
    ''' discarded new record returns Cancelled, so navigation doesn't move and Lock doesn't lock.
    ''' Any other answer throws.
    ''' </summary>
    Private Function SaveIfNecessary(ByVal isFormClosingAction As Boolean) As SaveResult
        If Not _changed AndAlso Not _newRecord Then
            Return SaveResult.DataUnchanged
        End If

        Dim msgBoxResult As MsgBoxResult = UI.Tools.MsgBoxQuestion(GetTextResource("Save changes?"), UI.Tools.MsgBoxQuestionID.YesNoCancel)
        Select Case msgBoxResult
            Case MsgBoxResult.Yes
                Cursor.Current = Cursors.WaitCursor
                If (Me.CheckData()) Then
                    Call Me.WriteData()
                    Return SaveResult.Successful
                End If
                Return SaveResult.Cancelled
            Case MsgBoxResult.No
                Cursor.Current = Cursors.WaitCursor
                If (isFormClosingAction) Then
                    Return SaveResult.Successful
                Else
                    If (_newRecord) Then
                        Call Me.Rueckgaengig(True)
                        Return SaveResult.Cancelled
                    Else
                        Call Me.Rueckgaengig(True)
                        Return SaveResult.Successful
                    End If
                End If
            Case MsgBoxResult.Cancel
                Return SaveResult.Cancelled
            Case Else
                Throw New UnhandledEnumValueException(msgBoxResult)
        End Select
    End Function

    ''' <summary>
    ''' Disables both buttons, then takes the first true case. With Count 3: position 0 enables
    ''' Next, position 2 enables Previous, and position 1 enables both. With Count 1, the first case
    ''' applies and nothing is enabled. With Count 0, every case enables nothing.
    ''' </summary>
    Private Sub SetNavigationControls()
        Me.NavigationPreviousRadButtonElement.Enabled = False
        Me.NavigationNextRadButtonElement.Enabled = False

        Select Case True
            Case Me.DbObjectBindingSource.Position = 0
                If (Me.DbObjectBindingSource.Count > 1) Then
                    Me.NavigationNextRadButtonElement.Enabled = True
                End If
            Case Me.DbObjectBindingSource.Position - (Me.DbObjectBindingSource.Count - 1) = 0
                If (Me.DbObjectBindingSource.Count > 0) Then
                    Me.NavigationPreviousRadButtonElement.Enabled = True
                End If
            Case Me.DbObjectBindingSource.Count <> 0
                Me.NavigationNextRadButtonElement.Enabled = True
                Me.NavigationPreviousRadButtonElement.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Pending edits are resolved first. "Yes" validates and writes, and stops on failure. "No"
    ''' leaves the row untouched, since edits only live in the store that ReadData replaces.
    ''' "Cancel" aborts. Controls are then unlocked and ReadData starts the new row.
    ''' </summary>
    Private Sub NewRadButtonElement_Click(sender As Object, e As EventArgs) Handles FileNewRadButtonElement.Click
        If (_changed OrElse _newRecord) Then
            Select Case UI.Tools.MsgBoxQuestion(GetTextResource("Save changes?"), UI.Tools.MsgBoxQuestionID.YesNoCancel)
                Case MsgBoxResult.Yes
                    If (Not Me.CheckData()) Then
                        Return
                    End If
                    Me.WriteData()
                Case MsgBoxResult.No
                    '..nothing to do
                Case MsgBoxResult.Cancel
                    Return
            End Select
        End If

        Cursor.Current = Cursors.WaitCursor
        If (Not Me.ControlLock.ControlsEnabled) Then
            Me.ControlLock.EnableControls()
        End If
        _newRecord = True
        Me.ReadData()
    End Sub

    ''' <summary>
    ''' Rereads after writing so the grid shows the stored values and SetChangeFlag(False) resets
    ''' the buttons.
    ''' </summary>
    Private Sub SaveRadButtonElement_Click(sender As Object, e As EventArgs) Handles EditSaveRadButtonElement.Click
        Cursor.Current = Cursors.WaitCursor
        If (Me.CheckData()) Then
            Me.WriteData()
            Me.ReadData()
        End If
    End Sub

    ''' <summary>
    ''' Rueckgaengig(True) already rebuilds the grid; the second ReadData rebuilds it again from the
    ''' same row.
    ''' </summary>
    Private Sub UndoRadButtonElement_Click(sender As Object, e As EventArgs) Handles EditUndoRadButtonElement.Click
        Cursor.Current = Cursors.WaitCursor
        Me.Rueckgaengig(True)
        Me.ReadData()
    End Sub

    ''' <summary>
    ''' An object that isn't deletable shows its reason. After a confirmed delete (with
    ''' DeleteContext when set), ReadData shows whatever is current; if CurrentItemChanged found no
    ''' item, _newRecord is True and a new row is started.
    ''' </summary>
    Private Sub DeleteRadButtonElement_Click(sender As Object, e As EventArgs) Handles FileDeleteRadButtonElement.Click
        Cursor.Current = Cursors.WaitCursor
        If (Not _dbObject.DeleteableInfo.IsDeletable) Then
            MsgBox(_dbObject.DeleteableInfo.Reason, MsgBoxStyle.Exclamation)
        Else
            If (UI.Tools.MsgBoxQuestion(GetTextResource("Delete record?")) = MsgBoxResult.Yes) Then
                Cursor.Current = Cursors.WaitCursor
                If (_dbObjectPropertyGridBindingItem.DeleteContext Is Nothing) Then
                    Me.DbObjectBindingSource.Delete()
                Else
                    Me.DbObjectBindingSource.Delete(_dbObjectPropertyGridBindingItem.DeleteContext)
                End If
                Me.ReadData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both navigation buttons, and the sender picks the direction. Pending edits are
    ''' resolved first, and Cancelled stops here. Rueckgaengig(False) discards without rebuilding,
    ''' because ReadData follows the move.
    ''' </summary>
    Private Sub PreviousRadButtonElement_Click(sender As Object, e As EventArgs) Handles NavigationPreviousRadButtonElement.Click, NavigationNextRadButtonElement.Click
        Cursor.Current = Cursors.WaitCursor
        If (Me.SaveIfNecessary() = SaveResult.Cancelled) Then
            Return
        End If
        Call Me.Rueckgaengig(False)
        Select Case True
            Case (sender Is Me.NavigationPreviousRadButtonElement)
                Me.DbObjectBindingSource.MovePrevious()
            Case (sender Is Me.NavigationNextRadButtonElement)
                Me.DbObjectBindingSource.MoveNext()
            Case Else
                Throw New UnknownControlStateException("Unknown sender for navigation controls")
        End Select
        Me.ReadData()
    End Sub

    ''' <summary>
    ''' Locking resolves pending edits, reverts and disables the controls. Unlocking asks
    ''' EnableControlsAllowed, then refreshes the object from its source so editing starts from its
    ''' current values. SetChangeFlag(False) then relabels the lock button for the new state.
    ''' </summary>
    Private Sub LockRadButtonElement_Click(sender As Object, e As EventArgs) Handles EditLockRadButtonElement.Click
        With Me.ControlLock
            If (.ControlsEnabled) Then
                Select Case Me.SaveIfNecessary()
                    Case SaveResult.Cancelled
                        Return
                    Case Else
                        Me.Rueckgaengig(True)
                        .DisableControls()
                End Select
            Else
                Dim enableControlsAllowed = Me.EnableControlsAllowed()
                If (Not enableControlsAllowed.Value) Then
                    MsgBox(enableControlsAllowed.Comment, MsgBoxStyle.Exclamation)
                    Return
                Else
                    .EnableControls()
                    Me._dbObject.Refresh()
                    Me.ReadData()
                End If
            End If
            Me.SetChangeFlag(False)
        End With
    End Sub

    ''' <summary>
    ''' Currently returns True with no comment; when Value is False, the lock handler shows Comment
    ''' and stays locked.
    ''' </summary>
    Private Function EnableControlsAllowed() As CommentedValue(Of Boolean)
        Return New CommentedValue(Of Boolean)(True)
    End Function

    ''' <summary>
    ''' Takes the inner TextBoxItem out of the editor element and puts it back inside a
    ''' DockLayoutPanel, next to a stack holding a "..." button docked right. The Tag lets the click
    ''' handler find this editor.
    ''' </summary>
    Private Sub AddButtonToPropertyGridTextBoxEditor(propertyGridTextBoxEditor As PropertyGridTextBoxEditor)
        Dim btn As New RadButtonElement()
        AddHandler btn.Click, AddressOf PropertyGridTextBoxEditorButton_Click
        btn.Padding = New Padding(2, 0, 2, -2)
        btn.Margin = New Padding(0, 0, 0, 0)
        btn.Tag = propertyGridTextBoxEditor
        btn.Text = "..."

        Dim stackPanelWithButtons As New Telerik.WinControls.UI.StackLayoutElement()
        stackPanelWithButtons.Orientation = Orientation.Horizontal
        stackPanelWithButtons.Margin = New Padding(1, 0, 1, 0)
        stackPanelWithButtons.Children.Add(btn)

        Dim radTextBoxElement As RadTextBoxElement = CType(propertyGridTextBoxEditor.EditorElement, RadTextBoxElement)
        Dim radTextBoxItem = radTextBoxElement.TextBoxItem
        radTextBoxElement.Children.Remove(radTextBoxItem)
        Dim dlp = New DockLayoutPanel()
        dlp.Children.Add(stackPanelWithButtons)
        dlp.Children.Add(radTextBoxItem)
        DockLayoutPanel.SetDock(radTextBoxItem, Dock.Left)
        DockLayoutPanel.SetDock(stackPanelWithButtons, Dock.Right)
        radTextBoxElement.Children.Add(dlp)
    End Sub

    ''' <summary>
    ''' A missing key yields "#" plus the key, e.g. "#Save", which makes untranslated labels visible
    ''' instead of empty.
    ''' </summary>
    Private Function GetTextResource(ByVal key As String) As String
        Dim resource As String = Nothing
        If Not TextResources.TryGetValue(key, resource) Then
            resource = "#" & key
        End If
        Return resource
    End Function

    ''' <summary>
    ''' The comparer makes lookups case-insensitive. "Must not be null:" is both key and text;
    ''' CheckData appends a space and the property name.
    ''' </summary>
    Private Overloads Shared Function GetDefaultTextResources() As IDictionary(Of String, String)
        Dim resources = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        resources.Add("New", "New")
        resources.Add("Main", "Main")
        resources.Add("File", "File")
        resources.Add("Close", "Close")
        resources.Add("Delete", "Delete")
        resources.Add("Edit", "Edit")
        resources.Add("Save", "Save")
        resources.Add("Undo", "Undo")
        resources.Add("Lock", "Lock")
        resources.Add("Unlock", "Unlock")
        resources.Add("Previous", "Previous")
        resources.Add("Next", "Next")
        resources.Add("Save changes?", "Save changes?")
        resources.Add("Delete record?", "Delete record?")
        resources.Add("DbConcurrencyMessage", "The data or a portion of the data has been changed by another user." & System.Environment.NewLine & "Your changes cannot be saved in the database." & System.Environment.NewLine & "The data will be read again. Your changes will be discarded.")

        resources.Add("Must not be null:", "Must not be null:")
        resources.Add("NoMoreRecordsToDisplay", "No more records to display. Form will be closed.")

        Return resources
    End Function

End Class
End Namespace
