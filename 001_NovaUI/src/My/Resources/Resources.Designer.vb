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
                    resourceMan = New Global.System.Resources.ResourceManager("Nova.UI.Resources", GetType(Resources).Assembly)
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
        '''  Button image of the preview's file tool bar (Open).
        '''</summary>
        Friend ReadOnly Property PreviewControl_ToolBars_File_Open_Image() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PreviewControl_ToolBars_File_Open_Image", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the preview's file tool bar (PageSetup).
        '''</summary>
        Friend ReadOnly Property PreviewControl_ToolBars_File_PageSetup_Image() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PreviewControl_ToolBars_File_PageSetup_Image", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the preview's file tool bar (Print).
        '''</summary>
        Friend ReadOnly Property PreviewControl_ToolBars_File_Print_Image() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PreviewControl_ToolBars_File_Print_Image", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the preview's file tool bar (Reflow).
        '''</summary>
        Friend ReadOnly Property PreviewControl_ToolBars_File_Reflow_Image() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PreviewControl_ToolBars_File_Reflow_Image", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Button image of the preview's file tool bar (Save).
        '''</summary>
        Friend ReadOnly Property PreviewControl_ToolBars_File_Save_Image() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PreviewControl_ToolBars_File_Save_Image", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  The images of the preview's image list: Drucker, DruckerAuswaehlen, PDF.
        '''</summary>
        Friend ReadOnly Property ImageList_ImageStream() As Global.System.Windows.Forms.ImageListStreamer
            Get
                Return CType(ResourceManager.GetObject("ImageList_ImageStream", resourceCulture), Global.System.Windows.Forms.ImageListStreamer)
            End Get
        End Property

        '''<summary>
        '''  Icon of the print preview window.
        '''</summary>
        Friend ReadOnly Property Druck_Icon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Druck_Icon", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property

    End Module

End Namespace
