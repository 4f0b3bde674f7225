Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource module, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Nova.WinForms.TelerikExt.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (Close).
        '''</summary>
        Friend ReadOnly Property _exit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exit", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (New).
        '''</summary>
        Friend ReadOnly Property _new() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("new", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (Delete).
        '''</summary>
        Friend ReadOnly Property delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (Save).
        '''</summary>
        Friend ReadOnly Property save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (Undo).
        '''</summary>
        Friend ReadOnly Property undo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("undo", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (Lock).
        '''</summary>
        Friend ReadOnly Property lock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (Unlock).
        '''</summary>
        Friend ReadOnly Property unlock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("unlock", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (Previous).
        '''</summary>
        Friend ReadOnly Property previous() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("previous", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the record editor's ribbon (Next).
        '''</summary>
        Friend ReadOnly Property _next() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("next", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  SVG of the collapsible panel's header button arrow (up).
        '''</summary>
        Friend ReadOnly Property ArrowUpSvgImageXml() As String
            Get
                Return ResourceManager.GetString("ArrowUpSvgImageXml", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  SVG of the collapsible panel's header button arrow (down).
        '''</summary>
        Friend ReadOnly Property ArrowDownSvgImageXml() As String
            Get
                Return ResourceManager.GetString("ArrowDownSvgImageXml", resourceCulture)
            End Get
        End Property

    End Module

End Namespace
