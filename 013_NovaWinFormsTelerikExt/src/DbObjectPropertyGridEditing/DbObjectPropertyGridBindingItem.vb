Imports Nova.DBObject
Imports Nova.DBObject.Context
Imports Telerik.WinControls.UI

Namespace DbObjectPropertyGridEditing
    ''' <summary>
    ''' Describes one record being edited in a property grid: the record, an optional data view, the
    ''' add, update and delete contexts, and the edit permissions. Derive from it and override the
    ''' hooks to change how the edit form behaves.
    ''' </summary>
    Public Class DbObjectPropertyGridBindingItem
        Private _DbObject As Global.Nova.DBObject.DBObject
        Private _DataViewWithSqlSelect As Global.Nova.DBObject.DataViewWithSQLSelect

        ''' <summary>
        ''' These contexts start as Nothing and stay so unless a caller sets them. Code that reads
        ''' them must allow for Nothing.
        ''' </summary>
        Private _NewRowContext As INewRowContext
        Private _UpdateContext As IUpdateContext
        Private _DeleteContext As IDeleteContext

        Private _AllowAddNew As Boolean
        Private _AllowDelete As Boolean
        ''' <summary>
        ''' This starts as Nothing until a caller sets it.
        ''' </summary>
        Private _DbObjectTypeTitle As String

        ''' <summary>
        ''' Without a data view, DataViewWithSqlSelect returns Nothing for the life of the item.
        ''' </summary>
        Public Sub New(ByVal dbObject As Global.Nova.DBObject.DBObject)
            Me.New(dbObject, Nothing)
        End Sub

        Public Sub New(ByVal dbObject As Global.Nova.DBObject.DBObject, ByVal dataViewWithSqlSelect As Global.Nova.DBObject.DataViewWithSQLSelect)
            ' _DbObject is assigned only here, after this check, so the DbObject property never
            ' returns Nothing.
            If (dbObject Is Nothing) Then Throw New ArgumentNullException("dbObject")
            Me._DbObject = dbObject
            Me._DataViewWithSqlSelect = dataViewWithSqlSelect
            ' Adding and deleting are both enabled by default. Callers must set them to False to
            ' restrict editing.
            Me.AllowAddNew = True
            Me.AllowDelete = True
        End Sub

        ''' <summary>Gets the DbObject object that is currently edited.</summary>
        ''' <value>The db object.</value>
        Public ReadOnly Property DbObject As Global.Nova.DBObject.DBObject
            Get
                Return Me._DbObject
            End Get
        End Property
        ''' <summary>Gets the data view object that is currently edited.</summary>
        ''' <value>The data view object.</value>
        Public ReadOnly Property DataViewWithSqlSelect As Global.Nova.DBObject.DataViewWithSQLSelect
            Get
                Return Me._DataViewWithSqlSelect
            End Get
        End Property
        ''' <summary>Gets or sets the new row context.</summary>
        ''' <value>The new row context.</value>
        Public Property NewRowContext As INewRowContext
            Get
                Return Me._NewRowContext
            End Get
            Set(value As INewRowContext)
                Me._NewRowContext = value
            End Set
        End Property
        ''' <summary>Gets or sets the update context.</summary>
        ''' <value>The update context.</value>
        Public Property UpdateContext As IUpdateContext
            Get
                Return Me._UpdateContext
            End Get
            Set(value As IUpdateContext)
                Me._UpdateContext = value
            End Set
        End Property
        ''' <summary>Gets or sets the delete context.</summary>
        ''' <value>The delete context.</value>
        Public Property DeleteContext As IDeleteContext
            Get
                Return Me._DeleteContext
            End Get
            Set(value As IDeleteContext)
                Me._DeleteContext = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the value whether the user can add a new object.
        ''' The value is by default true, meaning that the add new object button 
        ''' for a user is enabled. 
        ''' </summary>
        ''' <value><c>true</c> if [allow add new]; otherwise, <c>false</c>.</value>
        Public Property AllowAddNew As Boolean
            Get
                Return Me._AllowAddNew
            End Get
            Set(value As Boolean)
                Me._AllowAddNew = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the value whether the user can delete the current object.
        ''' The value is by default true, meaning that the delete object button 
        ''' for a user is enabled.
        ''' </summary>
        ''' <value><c>true</c> if [allow delete]; otherwise, <c>false</c>.</value>
        Public Property AllowDelete As Boolean
            Get
                Return Me._AllowDelete
            End Get
            Set(value As Boolean)
                Me._AllowDelete = value
            End Set
        End Property

        ''' <summary>Gets or sets the display title of the object type.</summary>
        ''' <value>The display title of the object type.</value>
        Public Property DbObjectTypeTitle As String
            Get
                Return Me._DbObjectTypeTitle
            End Get
            Set(value As String)
                Me._DbObjectTypeTitle = value
            End Set
        End Property

        ''' <summary>
        ''' <para>You can use this virtual method to integrate your own controls or tabs to the ribbon bar.</para>
        ''' </summary>
        ''' <param name="form">The parent DBObjectPropertyGridEdit that is being constructed. You can use the methods
        '''     <see cref="DBObjectPropertyGridEdit.AddElementsToEditGroup ">AddElementsToEditGroup</see>,
        '''     <see cref="DBObjectPropertyGridEdit.RemoveElementsFromEditGroup">RemoveElementsFromEditGroup</see>, etc.
        '''     to add or remove your elements to/from edit GUI.</param>
        ''' <param name="ribbonTab">The ribbon tab of the edit GUI.</param>
        Public Overridable Sub IntegrateToEditRadRibbonBarGroup(form As DBObjectPropertyGridEdit, ribbonTab As RibbonTab)
        End Sub

        ''' <summary>
        ''' This does nothing here. An override receives each data column together with its property
        ''' store item and can adjust that item.
        ''' </summary>
        Public Overridable Sub OnInitializePropertyType(dataColumn As DataColumn, propertyStoreItem As PropertyStoreItem)
        End Sub

        ''' <summary>
        ''' Called when a value in the property grid has changed.
        ''' </summary>
        ''' <param name="form">The parent DBObjectPropertyGridEdit.</param>
        ''' <param name="e">The <see cref="PropertyGridItemValueChangedEventArgs"/> instance containing the event data.</param>
        Public Overridable Sub OnPropertyGridValueChanged(form As DBObjectPropertyGridEdit, e As PropertyGridItemValueChangedEventArgs)
        End Sub

        ''' <summary>
        ''' Called when the property grid requires an editor.
        ''' </summary>
        ''' <param name="form">The parent DBObjectPropertyGridEdit.</param>
        ''' <param name="e">The <see cref="PropertyGridEditorRequiredEventArgs"/> instance containing the event data.</param>
        Public Overridable Sub OnPropertyGridEditorRequired(form As DBObjectPropertyGridEdit, e As PropertyGridEditorRequiredEventArgs)
        End Sub

    End Class
End Namespace
