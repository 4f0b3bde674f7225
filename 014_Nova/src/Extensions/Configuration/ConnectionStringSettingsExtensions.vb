' Produces encrypted or decrypted copies of a ConnectionStringSettings entry through
' Utility.Encryption with a caller-supplied key. Both the connection string and the provider name
' are transformed, the entry name is kept as is, and a null or empty field passes through
' untouched. The source is only read; a new settings object is returned.
Imports System.Runtime.CompilerServices
Imports System.Configuration
Imports PELNOVAN.Tools.Extensions
Imports Nova.Utility

Namespace Extensions.Configuration
    Public Module ConnectionStringSettingsExtensions

        <Extension>
        Public Function AsEncrypted(ByVal source As ConnectionStringSettings, ByVal encryptionKey As String) As ConnectionStringSettings
            source.Check4ArgumentNull("source", Nothing)
            encryptionKey.Check4ArgumentNullOrEmpty("encryptionKey", "String must not be empty.")

            Dim connectionString As String = source.ConnectionString
            Dim providerName As String = source.ProviderName

            ' Empty fields are skipped, so an unset connection string or provider stays empty
            ' instead of becoming ciphertext.
            If Not String.IsNullOrEmpty(connectionString) Then
                connectionString = Utility.Encryption.Encrypt(connectionString, encryptionKey)
            End If
            If Not String.IsNullOrEmpty(providerName) Then
                providerName = Utility.Encryption.Encrypt(providerName, encryptionKey)
            End If

            ' The name is copied unchanged, so the result can still be found under the same entry
            ' name.
            Return New ConnectionStringSettings(source.Name, connectionString, providerName)
        End Function

        <Extension>
        Public Function AsDecrypted(ByVal source As ConnectionStringSettings, ByVal encryptionKey As String) As ConnectionStringSettings
            source.Check4ArgumentNull("source", Nothing)
            encryptionKey.Check4ArgumentNullOrEmpty("encryptionKey", "String must not be empty.")

            Dim connectionString As String = source.ConnectionString
            Dim providerName As String = source.ProviderName

            ' Mirrors AsEncrypted: only non-empty fields are passed to Decrypt.
            If Not String.IsNullOrEmpty(connectionString) Then
                connectionString = Utility.Encryption.Decrypt(connectionString, encryptionKey)
            End If
            If Not String.IsNullOrEmpty(providerName) Then
                providerName = Utility.Encryption.Decrypt(providerName, encryptionKey)
            End If

            Return New ConnectionStringSettings(source.Name, connectionString, providerName)
        End Function

    End Module
End Namespace
