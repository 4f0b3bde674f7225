' Typed reads and writes of NameValueCollection app settings: GetSetting converts the raw string
' through ConfigurationTools, giving Nothing for a missing or empty key, and SetSetting stores the
' value's ToString text, or Nothing for an empty Nullable.
Imports System.Collections.Specialized

Namespace Extensions.Configuration
    Public Module AppSettingsExtensions

        <System.Runtime.CompilerServices.Extension()> _
        Public Function GetSetting(Of T As Structure)(appSettings As NameValueCollection, pstrKey As String) As Nullable(Of T)
            Return ConfigurationTools.GetConvertedConfigurationSetting(Of T)(appSettings(pstrKey))
        End Function

        <System.Runtime.CompilerServices.Extension()> _
        Public Sub SetSetting(Of T As Structure)(appSettings As NameValueCollection, pstrKey As String, pValue As Nullable(Of T))
            appSettings(pstrKey) = ConfigurationTools.GetStringConfigurationSetting(Of T)(pValue)
        End Sub
    End Module
End Namespace
