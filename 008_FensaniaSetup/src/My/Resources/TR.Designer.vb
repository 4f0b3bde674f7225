Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class TR

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Fensania.Setup.TR", GetType(TR).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property AGB() As String
            Get
                Return ResourceManager.GetString("AGB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CultureName1031() As String
            Get
                Return ResourceManager.GetString("CultureName1031", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CultureName1033() As String
            Get
                Return ResourceManager.GetString("CultureName1033", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CultureName1034() As String
            Get
                Return ResourceManager.GetString("CultureName1034", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CultureName1036() As String
            Get
                Return ResourceManager.GetString("CultureName1036", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CultureName1040() As String
            Get
                Return ResourceManager.GetString("CultureName1040", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CultureName1055() As String
            Get
                Return ResourceManager.GetString("CultureName1055", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CultureName4() As String
            Get
                Return ResourceManager.GetString("CultureName4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupAGBs_cmdBack() As String
            Get
                Return ResourceManager.GetString("frmSetupAGBs_cmdBack", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupAGBs_cmdNext() As String
            Get
                Return ResourceManager.GetString("frmSetupAGBs_cmdNext", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupAGBs_lblBitteLesen() As String
            Get
                Return ResourceManager.GetString("frmSetupAGBs_lblBitteLesen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupAGBs_lblNutzungsBedingungen() As String
            Get
                Return ResourceManager.GetString("frmSetupAGBs_lblNutzungsBedingungen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupAGBs_optAccept() As String
            Get
                Return ResourceManager.GetString("frmSetupAGBs_optAccept", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupAGBs_optNotAccept() As String
            Get
                Return ResourceManager.GetString("frmSetupAGBs_optNotAccept", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupBase_Title() As String
            Get
                Return ResourceManager.GetString("frmSetupBase_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_cmdBack() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_cmdBack", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_cmdInstall() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_cmdInstall", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_colName() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_colName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_colSpace() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_colSpace", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_fraZielverzeichnis() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_fraZielverzeichnis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_FreiWaehlbarerOrdnerRadioButton() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_FreiWaehlbarerOrdnerRadioButton", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_invalidHD() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_invalidHD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_invalidUSB() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_invalidUSB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_lblHD() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_lblHD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_lblInfo() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_lblInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_lblRechte() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_lblRechte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_lblSpeicherBedarfInfo() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_lblSpeicherBedarfInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_lblUSB() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_lblUSB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_lblVerfuegbarInfo() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_lblVerfuegbarInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_lblVerzeichnis() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_lblVerzeichnis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_lblZielverzeichnis() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_lblZielverzeichnis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_MsgNotInstallable() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_MsgNotInstallable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_NetzwerkOrdnerRadioButton() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_NetzwerkOrdnerRadioButton", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_ProgrammeOrdnerRadioButton() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_ProgrammeOrdnerRadioButton", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupOptions_WrongPathMessage() As String
            Get
                Return ResourceManager.GetString("frmSetupOptions_WrongPathMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupProgress_lblDatei() As String
            Get
                Return ResourceManager.GetString("frmSetupProgress_lblDatei", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupProgress_lblDest() As String
            Get
                Return ResourceManager.GetString("frmSetupProgress_lblDest", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupProgress_lblHinweis() As String
            Get
                Return ResourceManager.GetString("frmSetupProgress_lblHinweis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupProgress_lblKomponenteInfo() As String
            Get
                Return ResourceManager.GetString("frmSetupProgress_lblKomponenteInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupProgress_lblSource() As String
            Get
                Return ResourceManager.GetString("frmSetupProgress_lblSource", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupProgress_NotSuccessful() As String
            Get
                Return ResourceManager.GetString("frmSetupProgress_NotSuccessful", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupProgress_Successful() As String
            Get
                Return ResourceManager.GetString("frmSetupProgress_Successful", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupShellLinks_chkCreateDeskTopShellLink() As String
            Get
                Return ResourceManager.GetString("frmSetupShellLinks_chkCreateDeskTopShellLink", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupShellLinks_chkOpen() As String
            Get
                Return ResourceManager.GetString("frmSetupShellLinks_chkOpen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupShellLinks_cmdCancel() As String
            Get
                Return ResourceManager.GetString("frmSetupShellLinks_cmdCancel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupShellLinks_cmdComplete() As String
            Get
                Return ResourceManager.GetString("frmSetupShellLinks_cmdComplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupShellLinks_lblHinweisAktionen() As String
            Get
                Return ResourceManager.GetString("frmSetupShellLinks_lblHinweisAktionen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupShellLinks_lblHinweisShellLinks() As String
            Get
                Return ResourceManager.GetString("frmSetupShellLinks_lblHinweisShellLinks", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupShellLinks_optShellLinksAll() As String
            Get
                Return ResourceManager.GetString("frmSetupShellLinks_optShellLinksAll", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupShellLinks_optShellLinksUser() As String
            Get
                Return ResourceManager.GetString("frmSetupShellLinks_optShellLinksUser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupUnInstall_chkDeleteSettings() As String
            Get
                Return ResourceManager.GetString("frmSetupUnInstall_chkDeleteSettings", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupUnInstall_cmdCancel() As String
            Get
                Return ResourceManager.GetString("frmSetupUnInstall_cmdCancel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupUnInstall_cmdComplete() As String
            Get
                Return ResourceManager.GetString("frmSetupUnInstall_cmdComplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupUnInstall_cmdUninstall() As String
            Get
                Return ResourceManager.GetString("frmSetupUnInstall_cmdUninstall", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupUnInstall_lblHinweis() As String
            Get
                Return ResourceManager.GetString("frmSetupUnInstall_lblHinweis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupUnInstall_lblKomponenteInfo() As String
            Get
                Return ResourceManager.GetString("frmSetupUnInstall_lblKomponenteInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupUnInstall_lblRechte() As String
            Get
                Return ResourceManager.GetString("frmSetupUnInstall_lblRechte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupUnInstall_Success() As String
            Get
                Return ResourceManager.GetString("frmSetupUnInstall_Success", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupWelcome_cmdCancel() As String
            Get
                Return ResourceManager.GetString("frmSetupWelcome_cmdCancel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupWelcome_cmdNext() As String
            Get
                Return ResourceManager.GetString("frmSetupWelcome_cmdNext", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupWelcome_grpLanguage() As String
            Get
                Return ResourceManager.GetString("frmSetupWelcome_grpLanguage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupWelcome_lblComboBox() As String
            Get
                Return ResourceManager.GetString("frmSetupWelcome_lblComboBox", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupWelcome_lblHint() As String
            Get
                Return ResourceManager.GetString("frmSetupWelcome_lblHint", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetupWelcome_lblWelcome() As String
            Get
                Return ResourceManager.GetString("frmSetupWelcome_lblWelcome", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SetupLink0_Title() As String
            Get
                Return ResourceManager.GetString("SetupLink0_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SetupLink1_Title() As String
            Get
                Return ResourceManager.GetString("SetupLink1_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SetupLink2_Title() As String
            Get
                Return ResourceManager.GetString("SetupLink2_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SetupLink3_Title() As String
            Get
                Return ResourceManager.GetString("SetupLink3_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SetupLinkX_Path() As String
            Get
                Return ResourceManager.GetString("SetupLinkX_Path", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SetupTask0_Title() As String
            Get
                Return ResourceManager.GetString("SetupTask0_Title", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
