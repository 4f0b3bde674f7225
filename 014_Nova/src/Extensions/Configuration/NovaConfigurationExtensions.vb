' Typed reads and writes of Nova.Configuration.Configuration values through its string indexer.
' Overloads without a factory wrap their default in a lambda and forward to one of two core
' GetSetting methods, one for strings and one for value types, with String.IsNullOrEmpty as the
' default test for when the default applies. The value-type path converts through
' ConfigurationTools, so unparsable text throws ConfigurationErrorsException instead of falling
' back to the default.
Imports PELNOVAN.Tools.Extensions

Namespace Extensions.Configuration
    Public Module NovaConfigurationExtensions

        <System.Runtime.CompilerServices.Extension()>
        Public Function GetSetting(Of T As Structure)(configuration As Nova.Configuration.Configuration, pstrKey As String) As Nullable(Of T)
            Return ConfigurationTools.GetConvertedConfigurationSetting(Of T)(configuration(pstrKey))
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Function GetSetting(configuration As Nova.Configuration.Configuration, key As String, defaultValue As String) As String
            Return GetSetting(configuration, key, defaultValue, AddressOf String.IsNullOrEmpty)
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Function GetSetting(configuration As Nova.Configuration.Configuration, key As String, defaultValue As String, useDefaultValue As Func(Of String, Boolean)) As String
            Return GetSetting(configuration, key, Function() defaultValue, useDefaultValue)
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Function GetSetting(configuration As Nova.Configuration.Configuration, key As String, defaultValueFactory As Func(Of String), useDefaultValue As Func(Of String, Boolean)) As String
            configuration.Check4ArgumentNull(NameOf(configuration), Nothing)
            defaultValueFactory.Check4ArgumentNull(NameOf(defaultValueFactory), Nothing)
            useDefaultValue.Check4ArgumentNull(NameOf(useDefaultValue), Nothing)

            Dim result As String
            Dim settingString = configuration(key)

            If useDefaultValue(settingString) Then
                result = defaultValueFactory()
            Else
                result = settingString
            End If

            Return result
        End Function

        <Runtime.CompilerServices.Extension()>
        Public Function GetSetting(Of T As Structure)(configuration As Nova.Configuration.Configuration, key As String, defaultValue As T) As T
            Return GetSetting(Of T)(configuration, key, defaultValue, AddressOf String.IsNullOrEmpty)
        End Function

        <Runtime.CompilerServices.Extension()>
        Public Function GetSetting(Of T As Structure)(configuration As Nova.Configuration.Configuration, key As String, defaultValue As T, useDefaultValue As Func(Of String, Boolean)) As T
            Return GetSetting(Of T)(configuration, key, Function() defaultValue, useDefaultValue)
        End Function

        <Runtime.CompilerServices.Extension()>
        Public Function GetSetting(Of T As Structure)(configuration As Nova.Configuration.Configuration, key As String, defaultValueFactory As Func(Of T), useDefaultValue As Func(Of String, Boolean)) As T
            configuration.Check4ArgumentNull(NameOf(configuration), Nothing)
            defaultValueFactory.Check4ArgumentNull(NameOf(defaultValueFactory), Nothing)
            useDefaultValue.Check4ArgumentNull(NameOf(useDefaultValue), Nothing)

            Dim setting As Nullable(Of T)
            Dim settingString As String = configuration(key)

            If Not useDefaultValue(settingString) Then
                setting = ConfigurationTools.GetConvertedConfigurationSetting(Of T)(settingString)
                ' A custom predicate may let an empty string through; conversion then yields
                ' Nothing and the default is used.
                If setting.HasValue Then
                    Return setting.Value
                End If
            End If

            Return defaultValueFactory()
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Sub SetSetting(Of T As Structure)(configuration As Nova.Configuration.Configuration, pstrKey As String, pValue As Nullable(Of T))
            configuration(pstrKey) = ConfigurationTools.GetStringConfigurationSetting(Of T)(pValue)
        End Sub

    End Module
End Namespace
