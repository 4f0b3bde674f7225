Option Strict On
Option Explicit On

Imports System

Namespace Customization.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Update
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Nova.ApplicationUpdate.Update", GetType(Update).Assembly)
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Fehler.
        '''</summary>
        Friend Shared ReadOnly Property Fehler() As String
            Get
                Return ResourceManager.GetString("Fehler", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Fehler beim Verarbeiten der Datei.
        '''</summary>
        Friend Shared ReadOnly Property Fehler_beim_Verarbeiten_der_Datei() As String
            Get
                Return ResourceManager.GetString("Fehler_beim_Verarbeiten_der_Datei", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Fehler beim Zugriff auf den Webserver: 
        '''{1}.
        '''{0}Dieser kann ein temporäres Problem sein. Bitte prüfen Sie in Ihrem Browser, ob Sie Zugriff erhalten und versuchen Sie es anschließend erneut..
        '''</summary>
        Friend Shared ReadOnly Property Fehler_WebException() As String
            Get
                Return ResourceManager.GetString("Fehler_WebException", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Fehlerquelle.
        '''</summary>
        Friend Shared ReadOnly Property Fehlerquelle() As String
            Get
                Return ResourceManager.GetString("Fehlerquelle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Datum.
        '''</summary>
        Friend Shared ReadOnly Property FileListControl_FileDate() As String
            Get
                Return ResourceManager.GetString("FileListControl_FileDate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Datei.
        '''</summary>
        Friend Shared ReadOnly Property FileListControl_FileName() As String
            Get
                Return ResourceManager.GetString("FileListControl_FileName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Größe.
        '''</summary>
        Friend Shared ReadOnly Property FileListControl_FileSize() As String
            Get
                Return ResourceManager.GetString("FileListControl_FileSize", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Version.
        '''</summary>
        Friend Shared ReadOnly Property FileListControl_FileVersion() As String
            Get
                Return ResourceManager.GetString("FileListControl_FileVersion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_BackColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_BackColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Tahoma; 15px; thin; color: #FFFFFF.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_ContentTextSize() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_ContentTextSize", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Black.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HeaderColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_HeaderColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HeaderLineColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_HeaderLineColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Tahoma; 32px; thin; color: #FFFFFF.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HeaderTextColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_HeaderTextColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HeaderTextColorVariables() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_HeaderTextColorVariables", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HelpActiveLinkColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_HelpActiveLinkColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to mivotro.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HelpHelpFileName() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_HelpHelpFileName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to HelpIntro.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HelpHelpTopic() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_HelpHelpTopic", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HelpIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frmUpdateBase_HelpIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_HelpLinkColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_HelpLinkColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_InfoActiveLinkColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_InfoActiveLinkColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized address of the info page.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_InfoHref() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_InfoHref", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_InfoIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frmUpdateBase_InfoIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_InfoLinkColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_InfoLinkColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Datenschutz.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_lnkDatenschutz() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_lnkDatenschutz", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Hilfe.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_lnkHilfe() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_lnkHilfe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Info.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_lnkInfo() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_lnkInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frmUpdateBase_Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_MenuColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_MenuColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Step1Welcome.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_MenuStep1() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_MenuStep1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Step2Check.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_MenuStep2() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_MenuStep2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Step3Report.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_MenuStep3() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_MenuStep3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Step4Done.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_MenuStep4() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_MenuStep4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to MenuStep.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_MenuStepColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_MenuStepColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to MenuStepCurrent.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_MenuStepColorCurrent() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_MenuStepColorCurrent", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_PrivacyActiveLinkColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_PrivacyActiveLinkColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to mivotro.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_PrivacyHelpFileName() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_PrivacyHelpFileName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to HtmlHinweise.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_PrivacyHelpTopic() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_PrivacyHelpTopic", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_PrivacyIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frmUpdateBase_PrivacyIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to White.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_PrivacyLinkColor() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_PrivacyLinkColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Software Update.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_Title() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Icon similar to (Symbol).
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_TitleIcon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("frmUpdateBase_TitleIcon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Version: 6.2.2.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateBase_Version() As String
            Get
                Return ResourceManager.GetString("frmUpdateBase_Version", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Abbrechen.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep1_Cancel() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep1_Cancel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized copyright notice.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep1_Copyright() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep1_Copyright", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Weiter.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep1_Next() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep1_Next", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Willkommen.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep1_Welcome() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep1_Welcome", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to MivoTro wird gestartet. Bitte warten Sie einen Moment ..
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep1_WelcomeA() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep1_WelcomeA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Für einen Update-Vorgang sind schreibende Berechtigungen erforderlich. Bitte stellen Sie sicher, dass dies erfüllt ist.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep1_WelcomeB() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep1_WelcomeB", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to HINWEIS: Bitte drücken Sie die Weiter-Schaltfläche, um auf letzte Updates zu prüfen..
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep1_WelcomeC() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep1_WelcomeC", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to INFO: F1 drücken, um die Hilfe-Datei zu öffnen..
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep1_WelcomeD() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep1_WelcomeD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Zurück.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep2_Back() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep2_Back", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Update installieren.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep2_Update() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep2_Update", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Zurück.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep3_Back() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep3_Back", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Protokoll.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep3_Report() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep3_Report", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Anwendung neu starten.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep4_chkRestart() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep4_chkRestart", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Beenden.
        '''</summary>
        Friend Shared ReadOnly Property frmUpdateStep4_cmdClose() As String
            Get
                Return ResourceManager.GetString("frmUpdateStep4_cmdClose", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Quelle.
        '''</summary>
        Friend Shared ReadOnly Property Quelle() As String
            Get
                Return ResourceManager.GetString("Quelle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Zur Zeit ist kein Update für &quot;{prg}&quot; verfügbar..
        '''</summary>
        Friend Shared ReadOnly Property QuickLaunch_MsgBoxStartWithNoUpdatesAvailable() As String
            Get
                Return ResourceManager.GetString("QuickLaunch_MsgBoxStartWithNoUpdatesAvailable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ziel.
        '''</summary>
        Friend Shared ReadOnly Property Ziel() As String
            Get
                Return ResourceManager.GetString("Ziel", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
