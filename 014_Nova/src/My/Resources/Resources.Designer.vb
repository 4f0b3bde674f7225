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
                    resourceMan = New Global.System.Resources.ResourceManager("Nova.Resources", GetType(Resources).Assembly)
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
        '''  Content of a new AppAllUser.config: the empty appAllUserSettings section.
        '''</summary>
        Friend ReadOnly Property template_AppAllUser() As String
            Get
                Return ResourceManager.GetString("template_AppAllUser", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Content of a new connectionStrings.config: an empty connectionStrings section.
        '''</summary>
        Friend ReadOnly Property template_ConnectionStrings() As String
            Get
                Return ResourceManager.GetString("template_ConnectionStrings", resourceCulture)
            End Get
        End Property

    End Module

End Namespace
