' Converts configuration strings to and from nullable value types; a null or empty string reads as
' Nothing, and any parse failure surfaces as a ConfigurationErrorsException carrying the original
' error as inner exception.
Imports System.Configuration

Namespace Extensions.Configuration
    Public Class ConfigurationTools
        Public Shared Function GetConvertedConfigurationSetting(Of T As Structure)(pstrSetting As String) As Nullable(Of T)

            If String.IsNullOrEmpty(pstrSetting) Then
                Return Nothing
            End If

            Try

                Dim result As Object

                Select Case True
                    Case GetType(T) Is GetType(Boolean)
                        result = Boolean.Parse(pstrSetting)
                    Case GetType(T) Is GetType(Int32)
                        result = Int32.Parse(pstrSetting)
                    Case GetType(T) Is GetType(Double)
                        ' Double and Decimal parse with the current culture, so "1,5" and "1.5"
                        ' are read differently depending on it.
                        result = Double.Parse(pstrSetting)
                    Case GetType(T) Is GetType(Decimal)
                        result = Decimal.Parse(pstrSetting)
                    Case GetType(T) Is GetType(Guid)
                        result = Guid.Parse(pstrSetting)
                    ' Any enum type is parsed by member name or numeric text through Enum.Parse,
                    ' which is case-sensitive.
                    Case GetType([Enum]).IsAssignableFrom(GetType(T))
                        result = [Enum].Parse(GetType(T), pstrSetting)
                    Case Else
                        result = pstrSetting
                End Select

                Return CType(result, T)

            Catch ex As Exception
                Throw New ConfigurationErrorsException("", ex)
            End Try

        End Function

        Public Shared Function GetStringConfigurationSetting(Of T As Structure)(pValue As Nullable(Of T)) As String

            If pValue.HasValue Then
                ' ToString also uses the current culture for numbers, so a value written and read
                ' back under the same culture round-trips.
                Return pValue.Value.ToString
            Else
                Return Nothing
            End If

        End Function
    End Class
End Namespace
